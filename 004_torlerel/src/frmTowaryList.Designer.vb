<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTowaryList
    Inherits frmBaseListV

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTowaryList))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHGrupa = New System.Windows.Forms.ColumnHeader
        Me.CHCenaNetto = New System.Windows.Forms.ColumnHeader
        Me.CHCenaBrutto = New System.Windows.Forms.ColumnHeader
        Me.CHJm = New System.Windows.Forms.ColumnHeader
        Me.CHStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(931, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(825, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(516, 0)
        Me.lblTitle.Text = "Towary / Usługi"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHGrupa, Me.CHCenaNetto, Me.CHCenaBrutto, Me.CHJm, Me.CHStawkaVat})
        Me.ListV.Size = New System.Drawing.Size(825, 504)
        Me.ListV.SmallImageList = Me.ImgList
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 250
        '
        'CHGrupa
        '
        Me.CHGrupa.Text = "Grupa"
        Me.CHGrupa.Width = 150
        '
        'CHCenaNetto
        '
        Me.CHCenaNetto.Text = "Cena netto"
        Me.CHCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHCenaNetto.Width = 100
        '
        'CHCenaBrutto
        '
        Me.CHCenaBrutto.Text = "CenaBrutto"
        Me.CHCenaBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHCenaBrutto.Width = 100
        '
        'CHJm
        '
        Me.CHJm.Text = "Jedn. miary"
        Me.CHJm.Width = 100
        '
        'CHStawkaVat
        '
        Me.CHStawkaVat.Text = "Vat"
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "CLIP07.ICO")
        '
        'frmTowaryList
        '
        Me.ClientSize = New System.Drawing.Size(931, 573)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTowaryList"
        Me.Text = "Towary / Usługi"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHGrupa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCenaNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCenaBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
End Class
