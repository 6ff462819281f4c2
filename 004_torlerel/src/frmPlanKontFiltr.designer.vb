<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanKontFiltr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanKontFiltr))
        Me.CHNrKonta = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwaKonta = New System.Windows.Forms.ColumnHeader()
        Me.CHAdres = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(768, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(662, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(353, 0)
        Me.lblTitle.Text = "Konta księgowe"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrKonta, Me.CHNazwaKonta, Me.CHAdres})
        Me.ListV.FullRowSelect = True
        Me.ListV.Size = New System.Drawing.Size(662, 424)
        Me.ListV.StateImageList = Me.ImgListV
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Nr konta"
        Me.CHNrKonta.Width = 120
        '
        'CHNazwaKonta
        '
        Me.CHNazwaKonta.Text = "Nazwa"
        Me.CHNazwaKonta.Width = 280
        '
        'CHAdres
        '
        Me.CHAdres.Text = ""
        Me.CHAdres.Width = 220
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CLIP07.ICO")
        '
        'frmPlanKontFiltr
        '
        Me.ClientSize = New System.Drawing.Size(768, 493)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlanKontFiltr"
        Me.Text = "Konta księgowe"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwaKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdres As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
End Class
