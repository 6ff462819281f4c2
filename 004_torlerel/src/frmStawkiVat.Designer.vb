Partial Class frmStawkiVat
    Inherits frmBaseListV

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImgListV As ImageList
    Friend WithEvents CHNazwa As ColumnHeader
    Friend WithEvents CHStawka As ColumnHeader
    Friend WithEvents CHOpis As ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStawkiVat))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHStawka = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(563, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(436, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(68, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Stawki podatku vat"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHStawka, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(436, 293)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.StateImageList = Me.ImgListV
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 100
        '
        'CHStawka
        '
        Me.CHStawka.Text = "Stawka [%]"
        Me.CHStawka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHStawka.Width = 80
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 200
        '
        'frmStawkiVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(563, 373)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStawkiVat"
        Me.SqlCommandText = "SELECT * FROM tbStawkiVat"
        Me.Text = "Stawki vat"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
