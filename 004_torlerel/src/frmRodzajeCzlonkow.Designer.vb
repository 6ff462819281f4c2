<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRodzajeCzlonkow
    Inherits torlerel.frmBaseListV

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRodzajeCzlonkow))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.ImageListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(743, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(637, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(328, 0)
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListV.Size = New System.Drawing.Size(637, 339)
        Me.ListV.SmallImageList = Me.ImageListV
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 400
        '
        'ImageListV
        '
        Me.ImageListV.ImageStream = CType(resources.GetObject("ImageListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListV.Images.SetKeyName(0, "Face.ico")
        '
        'frmRodzajeCzlonkow
        '
        Me.ClientSize = New System.Drawing.Size(743, 408)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRodzajeCzlonkow"
        Me.Text = "Rodzaje członków"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageListV As System.Windows.Forms.ImageList
End Class
