<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmPozycjaSchematuKsST
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPozycjaSchematuKsST))
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.ListVZapisy = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TSListV = New System.Windows.Forms.ToolStrip()
        Me.TSListVNew = New System.Windows.Forms.ToolStripButton()
        Me.TSListVOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSListVDelete = New System.Windows.Forms.ToolStripButton()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.TSListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxFill)
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(580, 344)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(580, 100)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Opis pozycji"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(18, 50)
        Me.TxtNazwa.MaxLength = 100
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(550, 22)
        Me.TxtNazwa.TabIndex = 14
        Me.TxtNazwa.Tag = ""
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ListVZapisy)
        Me.GBoxFill.Controls.Add(Me.TSListV)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 100)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(580, 244)
        Me.GBoxFill.TabIndex = 1
        Me.GBoxFill.TabStop = False
        Me.GBoxFill.Text = "Zapisy"
        '
        'ListVZapisy
        '
        Me.ListVZapisy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader5})
        Me.ListVZapisy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVZapisy.FullRowSelect = True
        Me.ListVZapisy.HideSelection = False
        Me.ListVZapisy.Location = New System.Drawing.Point(3, 45)
        Me.ListVZapisy.MultiSelect = False
        Me.ListVZapisy.Name = "ListVZapisy"
        Me.ListVZapisy.Size = New System.Drawing.Size(574, 196)
        Me.ListVZapisy.TabIndex = 2
        Me.ListVZapisy.UseCompatibleStateImageBehavior = False
        Me.ListVZapisy.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Lp"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Konto Wn"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Konto Ma"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Kwota"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Wskaźnik"
        Me.ColumnHeader5.Width = 80
        '
        'TSListV
        '
        Me.TSListV.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSListVNew, Me.TSListVOpen, Me.ToolStripSeparator1, Me.TSListVDelete})
        Me.TSListV.Location = New System.Drawing.Point(3, 18)
        Me.TSListV.Name = "TSListV"
        Me.TSListV.Size = New System.Drawing.Size(574, 27)
        Me.TSListV.TabIndex = 1
        Me.TSListV.Text = "ToolStrip1"
        '
        'TSListVNew
        '
        Me.TSListVNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVNew.Image = My.Resources.Resources._New
        Me.TSListVNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVNew.Name = "TSListVNew"
        Me.TSListVNew.Size = New System.Drawing.Size(29, 24)
        Me.TSListVNew.Tag = "NEW"
        Me.TSListVNew.ToolTipText = "Dodaj"
        '
        'TSListVOpen
        '
        Me.TSListVOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVOpen.Image = My.Resources.Resources.Open
        Me.TSListVOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVOpen.Name = "TSListVOpen"
        Me.TSListVOpen.Size = New System.Drawing.Size(29, 24)
        Me.TSListVOpen.Tag = "OPEN"
        Me.TSListVOpen.ToolTipText = "Edycja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'TSListVDelete
        '
        Me.TSListVDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVDelete.Image = My.Resources.Resources.Delete
        Me.TSListVDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVDelete.Name = "TSListVDelete"
        Me.TSListVDelete.Size = New System.Drawing.Size(29, 24)
        Me.TSListVDelete.Tag = "DELETE"
        Me.TSListVDelete.ToolTipText = "Usuń"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'FrmPozycjaSchematuKsST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(580, 381)
        Me.Name = "FrmPozycjaSchematuKsST"
        Me.Text = "Pozycja schematu księgowania ST"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.GBoxFill.ResumeLayout(False)
        Me.GBoxFill.PerformLayout()
        Me.TSListV.ResumeLayout(False)
        Me.TSListV.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents TSListV As System.Windows.Forms.ToolStrip
    Friend WithEvents TSListVNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSListVOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSListVDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ListVZapisy As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
End Class
