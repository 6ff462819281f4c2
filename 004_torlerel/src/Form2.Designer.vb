Partial Class Form2
    Inherits frmBaseDbItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GBoxRozrachunek As System.Windows.Forms.GroupBox
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents CboKontoRozrachunkowe As System.Windows.Forms.ComboBox
    Friend WithEvents BtPlatnikKontrahent As System.Windows.Forms.Button
    Friend WithEvents CboSposobZaplaty As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPlatnikKontrahent As System.Windows.Forms.Label
    Friend WithEvents LblKontoRozrachunkowe As System.Windows.Forms.Label
    Friend WithEvents LblPlatnikKontrahent As System.Windows.Forms.Label
    Friend WithEvents LblSposobZaplaty As System.Windows.Forms.Label
    Friend WithEvents BtRozrachunki As System.Windows.Forms.Button
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents CboKonto As System.Windows.Forms.ComboBox
    Friend WithEvents LblNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As torlerel.PVDtPicker
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TBarPozycje As System.Windows.Forms.ToolBar
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeSkladnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarPozycjeNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPozycjeOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPozycjeSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPozycjeDelete As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GBoxRozrachunek = New System.Windows.Forms.GroupBox
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.CboKontoRozrachunkowe = New System.Windows.Forms.ComboBox
        Me.BtPlatnikKontrahent = New System.Windows.Forms.Button
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox
        Me.TxtPlatnikKontrahent = New System.Windows.Forms.Label
        Me.LblKontoRozrachunkowe = New System.Windows.Forms.Label
        Me.LblPlatnikKontrahent = New System.Windows.Forms.Label
        Me.LblSposobZaplaty = New System.Windows.Forms.Label
        Me.BtRozrachunki = New System.Windows.Forms.Button
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.CboKonto = New System.Windows.Forms.ComboBox
        Me.LblNazwaKonta = New System.Windows.Forms.Label
        Me.LblDataZdarzenia = New System.Windows.Forms.Label
        Me.DtDataZdarzenia = New torlerel.PVDtPicker
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.LblKwota = New System.Windows.Forms.Label
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblNrDokumentu = New System.Windows.Forms.Label
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.ListVPozycje = New System.Windows.Forms.ListView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TBarPozycje = New System.Windows.Forms.ToolBar
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeSkladnik = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeKwota = New System.Windows.Forms.ColumnHeader
        Me.TBarPozycjeNew = New System.Windows.Forms.ToolBarButton
        Me.TBarPozycjeOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarPozycjeSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarPozycjeDelete = New System.Windows.Forms.ToolBarButton
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxRozrachunek.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBoxRozrachunek, Me.GBoxTop, Me.GBoxPozycje, Me.GroupBox1})
        Me.PanelFill.Size = New System.Drawing.Size(666, 415)
        Me.PanelFill.Visible = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.TextBox1})
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(176, 76)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(88, 36)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "TextBox1"
        '
        'GBoxRozrachunek
        '
        Me.GBoxRozrachunek.Controls.AddRange(New System.Windows.Forms.Control() {Me.DtTerminPlatnosci, Me.CboKontoRozrachunkowe, Me.BtPlatnikKontrahent, Me.CboSposobZaplaty, Me.TxtPlatnikKontrahent, Me.LblKontoRozrachunkowe, Me.LblPlatnikKontrahent, Me.LblSposobZaplaty, Me.BtRozrachunki, Me.LblTerminPlatnosci})
        Me.GBoxRozrachunek.Location = New System.Drawing.Point(4, 84)
        Me.GBoxRozrachunek.Name = "GBoxRozrachunek"
        Me.GBoxRozrachunek.Size = New System.Drawing.Size(666, 164)
        Me.GBoxRozrachunek.TabIndex = 107
        Me.GBoxRozrachunek.TabStop = False
        Me.GBoxRozrachunek.Text = "Rozrachunek"
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(216, 32)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(84, 20)
        Me.DtTerminPlatnosci.TabIndex = 10
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'CboKontoRozrachunkowe
        '
        Me.CboKontoRozrachunkowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoRozrachunkowe.Location = New System.Drawing.Point(12, 32)
        Me.CboKontoRozrachunkowe.Name = "CboKontoRozrachunkowe"
        Me.CboKontoRozrachunkowe.Size = New System.Drawing.Size(192, 21)
        Me.CboKontoRozrachunkowe.TabIndex = 9
        Me.CboKontoRozrachunkowe.Tag = ""
        '
        'BtPlatnikKontrahent
        '
        Me.BtPlatnikKontrahent.ImageIndex = 0
        Me.BtPlatnikKontrahent.Location = New System.Drawing.Point(472, 80)
        Me.BtPlatnikKontrahent.Name = "BtPlatnikKontrahent"
        Me.BtPlatnikKontrahent.Size = New System.Drawing.Size(20, 20)
        Me.BtPlatnikKontrahent.TabIndex = 8
        Me.BtPlatnikKontrahent.Tag = ""
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(324, 32)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(168, 21)
        Me.CboSposobZaplaty.TabIndex = 11
        '
        'TxtPlatnikKontrahent
        '
        Me.TxtPlatnikKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnikKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnikKontrahent.Location = New System.Drawing.Point(12, 80)
        Me.TxtPlatnikKontrahent.Name = "TxtPlatnikKontrahent"
        Me.TxtPlatnikKontrahent.Size = New System.Drawing.Size(456, 44)
        Me.TxtPlatnikKontrahent.TabIndex = 7
        Me.TxtPlatnikKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoRozrachunkowe
        '
        Me.LblKontoRozrachunkowe.Location = New System.Drawing.Point(12, 16)
        Me.LblKontoRozrachunkowe.Name = "LblKontoRozrachunkowe"
        Me.LblKontoRozrachunkowe.Size = New System.Drawing.Size(184, 12)
        Me.LblKontoRozrachunkowe.TabIndex = 65
        Me.LblKontoRozrachunkowe.Text = "Rodzaj rozrachunku"
        '
        'LblPlatnikKontrahent
        '
        Me.LblPlatnikKontrahent.Location = New System.Drawing.Point(12, 64)
        Me.LblPlatnikKontrahent.Name = "LblPlatnikKontrahent"
        Me.LblPlatnikKontrahent.Size = New System.Drawing.Size(144, 12)
        Me.LblPlatnikKontrahent.TabIndex = 62
        Me.LblPlatnikKontrahent.Text = "Płatnik / Kontrahent"
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(324, 16)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(128, 12)
        Me.LblSposobZaplaty.TabIndex = 49
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        '
        'BtRozrachunki
        '
        Me.BtRozrachunki.ImageIndex = 1
        Me.BtRozrachunki.Location = New System.Drawing.Point(472, 104)
        Me.BtRozrachunki.Name = "BtRozrachunki"
        Me.BtRozrachunki.Size = New System.Drawing.Size(20, 20)
        Me.BtRozrachunki.TabIndex = 12
        Me.BtRozrachunki.Tag = ""
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(212, 16)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(84, 12)
        Me.LblTerminPlatnosci.TabIndex = 47
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboKonto, Me.LblNazwaKonta, Me.LblDataZdarzenia, Me.DtDataZdarzenia, Me.TxtKwota, Me.LblKwota, Me.LblTresc, Me.TxtTresc, Me.LblDataDokumentu, Me.DtDataDokumentu, Me.LblNrDokumentu, Me.TxtNrDokumentu, Me.LblOkres, Me.CboOkres})
        Me.GBoxTop.Location = New System.Drawing.Point(4, 84)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(666, 164)
        Me.GBoxTop.TabIndex = 106
        Me.GBoxTop.TabStop = False
        '
        'CboKonto
        '
        Me.CboKonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKonto.Location = New System.Drawing.Point(12, 32)
        Me.CboKonto.Name = "CboKonto"
        Me.CboKonto.Size = New System.Drawing.Size(192, 21)
        Me.CboKonto.TabIndex = 0
        Me.CboKonto.Tag = "DEFAULT"
        '
        'LblNazwaKonta
        '
        Me.LblNazwaKonta.Location = New System.Drawing.Point(12, 16)
        Me.LblNazwaKonta.Name = "LblNazwaKonta"
        Me.LblNazwaKonta.Size = New System.Drawing.Size(168, 12)
        Me.LblNazwaKonta.TabIndex = 59
        Me.LblNazwaKonta.Text = "Konto"
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(408, 16)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(88, 12)
        Me.LblDataZdarzenia.TabIndex = 54
        Me.LblDataZdarzenia.Text = "Data zdarzenia"
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(408, 32)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(84, 20)
        Me.DtDataZdarzenia.TabIndex = 3
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(408, 80)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(84, 20)
        Me.TxtKwota.TabIndex = 6
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(428, 64)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(64, 12)
        Me.LblKwota.TabIndex = 51
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(216, 64)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(68, 12)
        Me.LblTresc.TabIndex = 48
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(216, 80)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(180, 20)
        Me.TxtTresc.TabIndex = 5
        Me.TxtTresc.Text = ""
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(312, 16)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(88, 12)
        Me.LblDataDokumentu.TabIndex = 46
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(312, 32)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(84, 20)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(12, 64)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(128, 12)
        Me.LblNrDokumentu.TabIndex = 43
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(12, 80)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(192, 20)
        Me.TxtNrDokumentu.TabIndex = 4
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        Me.TxtNrDokumentu.Text = ""
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(216, 16)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(80, 12)
        Me.LblOkres.TabIndex = 39
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(216, 32)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(84, 21)
        Me.CboOkres.TabIndex = 1
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListVPozycje, Me.Panel1})
        Me.GBoxPozycje.Location = New System.Drawing.Point(4, 84)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(666, 164)
        Me.GBoxPozycje.TabIndex = 108
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeSkladnik, Me.CHListVPozycjeKwota})
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(12, 44)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(480, 104)
        Me.ListVPozycje.TabIndex = 11
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TBarPozycje})
        Me.Panel1.Location = New System.Drawing.Point(8, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 24)
        Me.Panel1.TabIndex = 10
        '
        'TBarPozycje
        '
        Me.TBarPozycje.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarPozycje.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarPozycjeNew, Me.TBarPozycjeOpen, Me.TBarPozycjeSep01, Me.TBarPozycjeDelete})
        Me.TBarPozycje.Divider = False
        Me.TBarPozycje.DropDownArrows = True
        Me.TBarPozycje.Name = "TBarPozycje"
        Me.TBarPozycje.ShowToolTips = True
        Me.TBarPozycje.Size = New System.Drawing.Size(200, 23)
        Me.TBarPozycje.TabIndex = 9
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeSkladnik
        '
        Me.CHListVPozycjeSkladnik.Text = "Nazwa składnika"
        Me.CHListVPozycjeSkladnik.Width = 300
        '
        'CHListVPozycjeKwota
        '
        Me.CHListVPozycjeKwota.Text = "Kwota"
        Me.CHListVPozycjeKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeKwota.Width = 80
        '
        'TBarPozycjeNew
        '
        Me.TBarPozycjeNew.ImageIndex = 0
        Me.TBarPozycjeNew.Tag = "NEWPOZYCJA"
        Me.TBarPozycjeNew.ToolTipText = "Dodaj pozycję"
        '
        'TBarPozycjeOpen
        '
        Me.TBarPozycjeOpen.ImageIndex = 2
        Me.TBarPozycjeOpen.Tag = "OPENPOZYCJA"
        Me.TBarPozycjeOpen.ToolTipText = "Edycja"
        '
        'TBarPozycjeSep01
        '
        Me.TBarPozycjeSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarPozycjeDelete
        '
        Me.TBarPozycjeDelete.ImageIndex = 3
        Me.TBarPozycjeDelete.Tag = "DELETEPOZYCJA"
        Me.TBarPozycjeDelete.ToolTipText = "Usuń"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(666, 415)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Name = "Form2"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GBoxRozrachunek.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxPozycje.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
