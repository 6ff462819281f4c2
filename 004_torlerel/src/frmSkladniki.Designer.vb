<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladniki
    Inherits frmBaseListV

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHZestaw As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents CHCenaNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCenaBrutto As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladniki))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHZestaw = New System.Windows.Forms.ColumnHeader()
        Me.CHJm = New System.Windows.Forms.ColumnHeader()
        Me.CHStawkaVat = New System.Windows.Forms.ColumnHeader()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.CHCenaNetto = New System.Windows.Forms.ColumnHeader()
        Me.CHCenaBrutto = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(833, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(727, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(338, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Składniki opłat"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHZestaw, Me.CHJm, Me.CHCenaNetto, Me.CHStawkaVat, Me.CHCenaBrutto})
        Me.ListV.Size = New System.Drawing.Size(727, 396)
        Me.ListV.SmallImageList = Me.ImgList
        Me.ListV.StateImageList = Me.ImgList
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 200
        '
        'CHZestaw
        '
        Me.CHZestaw.Text = "Zestaw"
        Me.CHZestaw.Width = 150
        '
        'CHJm
        '
        Me.CHJm.Text = "Jedn. miary"
        Me.CHJm.Width = 70
        '
        'CHStawkaVat
        '
        Me.CHStawkaVat.DisplayIndex = 3
        Me.CHStawkaVat.Text = "Stawka vat"
        Me.CHStawkaVat.Width = 70
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "")
        '
        'CHCenaNetto
        '
        Me.CHCenaNetto.DisplayIndex = 4
        Me.CHCenaNetto.Text = "Cena netto"
        Me.CHCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHCenaNetto.Width = 100
        '
        'CHCenaBrutto
        '
        Me.CHCenaBrutto.Text = "Cena brutto"
        Me.CHCenaBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHCenaBrutto.Width = 100
        '
        'frmSkladniki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(833, 476)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSkladniki"
        Me.SqlCommandText = "SELECT * FROM tbSkladniki"
        Me.Text = "Składniki opłat"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
