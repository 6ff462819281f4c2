<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPlatnicyLokaluWybor
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlatnicyLokaluWybor))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHDataOd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHDataDo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHPlatnik = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWlasciciel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHOdbiorca = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(939, 344)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ListV)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(939, 344)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = false
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataOd, Me.CHDataDo, Me.CHPlatnik, Me.CHWlasciciel, Me.CHOdbiorca})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = true
        Me.ListV.HideSelection = false
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.MultiSelect = false
        Me.ListV.Name = "ListV"
        Me.ListV.ShowGroups = false
        Me.ListV.Size = New System.Drawing.Size(933, 323)
        Me.ListV.SmallImageList = Me.ImgList
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = false
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHDataOd
        '
        Me.CHDataOd.Text = "Od dnia"
        Me.CHDataOd.Width = 100
        '
        'CHDataDo
        '
        Me.CHDataDo.Text = "Do dnia"
        Me.CHDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataDo.Width = 100
        '
        'CHPlatnik
        '
        Me.CHPlatnik.Text = "Płatnik"
        Me.CHPlatnik.Width = 200
        '
        'CHWlasciciel
        '
        Me.CHWlasciciel.Text = "Właściciel"
        Me.CHWlasciciel.Width = 200
        '
        'CHOdbiorca
        '
        Me.CHOdbiorca.Text = "Odbiorca na fakturze"
        Me.CHOdbiorca.Width = 200
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "Face.ico")
        '
        'frmPlatnicyLokaluWybor
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(939, 381)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmPlatnicyLokaluWybor"
        Me.Text = "Wybór płatnika lokalu"
        Me.PanelFill.ResumeLayout(false)
        Me.GBox01.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHDataOd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataDo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPlatnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWlasciciel As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOdbiorca As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As ImageList
End Class
