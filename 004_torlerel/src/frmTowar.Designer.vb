<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTowar
    Inherits torlerel.frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTowar))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPrecyzja = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtIloscNaDok = New System.Windows.Forms.TextBox()
        Me.ChkObslugaMagazynu = New System.Windows.Forms.CheckBox()
        Me.LblPkwiu = New System.Windows.Forms.Label()
        Me.TxtPkwiu = New System.Windows.Forms.TextBox()
        Me.LblGrupa = New System.Windows.Forms.Label()
        Me.CboGrupaTowarow = New System.Windows.Forms.ComboBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.TxtOpisDod = New System.Windows.Forms.TextBox()
        Me.LblOpisDod = New System.Windows.Forms.Label()
        Me.LblCenaBrutto = New System.Windows.Forms.Label()
        Me.TxtCenaBrutto = New System.Windows.Forms.TextBox()
        Me.LblCenaOd = New System.Windows.Forms.Label()
        Me.CboVatOd = New System.Windows.Forms.ComboBox()
        Me.LblCenaNetto = New System.Windows.Forms.Label()
        Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
        Me.LblWaga = New System.Windows.Forms.Label()
        Me.TxtWaga = New System.Windows.Forms.TextBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxSprzedaz = New System.Windows.Forms.GroupBox()
        Me.LblJpk_V7_TypDokumentu = New System.Windows.Forms.Label()
        Me.CboJPK_GTU = New System.Windows.Forms.ComboBox()
        Me.LblNrKontaMaNetto = New System.Windows.Forms.Label()
        Me.TxtNrKontaMaNetto = New System.Windows.Forms.TextBox()
        Me.GBoxMagazyn = New System.Windows.Forms.GroupBox()
        Me.TxtStanMin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtZwolnieniePrzepis = New System.Windows.Forms.TextBox()
        Me.LblPrzepisZwolnienia = New System.Windows.Forms.Label()
        Me.CboZwolnienie = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        CType(Me.TxtPrecyzja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlFill.SuspendLayout()
        Me.GBoxSprzedaz.SuspendLayout()
        Me.GBoxMagazyn.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(1064, 485)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboJm)
        Me.GBox.Controls.Add(Me.LblJm)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtPrecyzja)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.TxtIloscNaDok)
        Me.GBox.Controls.Add(Me.ChkObslugaMagazynu)
        Me.GBox.Controls.Add(Me.LblPkwiu)
        Me.GBox.Controls.Add(Me.TxtPkwiu)
        Me.GBox.Controls.Add(Me.LblGrupa)
        Me.GBox.Controls.Add(Me.CboGrupaTowarow)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Location = New System.Drawing.Point(3, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(529, 332)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(14, 154)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(111, 24)
        Me.CboJm.TabIndex = 5
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(14, 132)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(111, 20)
        Me.LblJm.TabIndex = 15
        Me.LblJm.Text = "Jednostka miary"
        Me.LblJm.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(271, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 20)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Precyzja dla ilości (miejsca dziesiętne)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtPrecyzja
        '
        Me.TxtPrecyzja.Location = New System.Drawing.Point(274, 154)
        Me.TxtPrecyzja.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.TxtPrecyzja.Name = "TxtPrecyzja"
        Me.TxtPrecyzja.Size = New System.Drawing.Size(89, 22)
        Me.TxtPrecyzja.TabIndex = 33
        Me.TxtPrecyzja.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(274, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 24)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Domyślna ilość na dokumencie"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscNaDok
        '
        Me.TxtIloscNaDok.Location = New System.Drawing.Point(274, 220)
        Me.TxtIloscNaDok.MaxLength = 10
        Me.TxtIloscNaDok.Name = "TxtIloscNaDok"
        Me.TxtIloscNaDok.Size = New System.Drawing.Size(89, 22)
        Me.TxtIloscNaDok.TabIndex = 31
        Me.TxtIloscNaDok.Tag = ""
        Me.TxtIloscNaDok.Text = "0,0000"
        Me.TxtIloscNaDok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkObslugaMagazynu
        '
        Me.ChkObslugaMagazynu.AutoSize = True
        Me.ChkObslugaMagazynu.Location = New System.Drawing.Point(14, 222)
        Me.ChkObslugaMagazynu.Name = "ChkObslugaMagazynu"
        Me.ChkObslugaMagazynu.Size = New System.Drawing.Size(225, 20)
        Me.ChkObslugaMagazynu.TabIndex = 30
        Me.ChkObslugaMagazynu.Text = "Ewidencja stanu magazynowego"
        Me.ChkObslugaMagazynu.UseVisualStyleBackColor = True
        '
        'LblPkwiu
        '
        Me.LblPkwiu.Location = New System.Drawing.Point(274, 74)
        Me.LblPkwiu.Name = "LblPkwiu"
        Me.LblPkwiu.Size = New System.Drawing.Size(100, 14)
        Me.LblPkwiu.TabIndex = 23
        Me.LblPkwiu.Text = "PKWiU"
        Me.LblPkwiu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtPkwiu
        '
        Me.TxtPkwiu.Location = New System.Drawing.Point(274, 92)
        Me.TxtPkwiu.MaxLength = 50
        Me.TxtPkwiu.Name = "TxtPkwiu"
        Me.TxtPkwiu.Size = New System.Drawing.Size(235, 22)
        Me.TxtPkwiu.TabIndex = 3
        Me.TxtPkwiu.Tag = ""
        '
        'LblGrupa
        '
        Me.LblGrupa.Location = New System.Drawing.Point(14, 74)
        Me.LblGrupa.Name = "LblGrupa"
        Me.LblGrupa.Size = New System.Drawing.Size(130, 14)
        Me.LblGrupa.TabIndex = 13
        Me.LblGrupa.Text = "Grupa"
        Me.LblGrupa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboGrupaTowarow
        '
        Me.CboGrupaTowarow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupaTowarow.Location = New System.Drawing.Point(14, 92)
        Me.CboGrupaTowarow.Name = "CboGrupaTowarow"
        Me.CboGrupaTowarow.Size = New System.Drawing.Size(254, 24)
        Me.CboGrupaTowarow.TabIndex = 2
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 14)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 18)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(495, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(12, 374)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(495, 58)
        Me.TxtOpis.TabIndex = 12
        '
        'TxtOpisDod
        '
        Me.TxtOpisDod.Location = New System.Drawing.Point(12, 310)
        Me.TxtOpisDod.MaxLength = 250
        Me.TxtOpisDod.Name = "TxtOpisDod"
        Me.TxtOpisDod.Size = New System.Drawing.Size(499, 22)
        Me.TxtOpisDod.TabIndex = 11
        Me.TxtOpisDod.Tag = ""
        '
        'LblOpisDod
        '
        Me.LblOpisDod.AutoSize = True
        Me.LblOpisDod.Location = New System.Drawing.Point(12, 290)
        Me.LblOpisDod.Name = "LblOpisDod"
        Me.LblOpisDod.Size = New System.Drawing.Size(168, 16)
        Me.LblOpisDod.TabIndex = 28
        Me.LblOpisDod.Text = "Dod. informacje na fakturze"
        '
        'LblCenaBrutto
        '
        Me.LblCenaBrutto.Location = New System.Drawing.Point(136, 230)
        Me.LblCenaBrutto.Name = "LblCenaBrutto"
        Me.LblCenaBrutto.Size = New System.Drawing.Size(111, 14)
        Me.LblCenaBrutto.TabIndex = 27
        Me.LblCenaBrutto.Text = "Cena brutto"
        Me.LblCenaBrutto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtCenaBrutto
        '
        Me.TxtCenaBrutto.Location = New System.Drawing.Point(136, 249)
        Me.TxtCenaBrutto.MaxLength = 10
        Me.TxtCenaBrutto.Name = "TxtCenaBrutto"
        Me.TxtCenaBrutto.Size = New System.Drawing.Size(111, 22)
        Me.TxtCenaBrutto.TabIndex = 9
        Me.TxtCenaBrutto.Tag = ""
        Me.TxtCenaBrutto.Text = "0,00"
        Me.TxtCenaBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCenaOd
        '
        Me.LblCenaOd.Location = New System.Drawing.Point(136, 34)
        Me.LblCenaOd.Name = "LblCenaOd"
        Me.LblCenaOd.Size = New System.Drawing.Size(111, 24)
        Me.LblCenaOd.TabIndex = 25
        Me.LblCenaOd.Text = "Vat od ceny"
        Me.LblCenaOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboVatOd
        '
        Me.CboVatOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOd.Location = New System.Drawing.Point(136, 63)
        Me.CboVatOd.Name = "CboVatOd"
        Me.CboVatOd.Size = New System.Drawing.Size(111, 24)
        Me.CboVatOd.TabIndex = 7
        '
        'LblCenaNetto
        '
        Me.LblCenaNetto.Location = New System.Drawing.Point(12, 230)
        Me.LblCenaNetto.Name = "LblCenaNetto"
        Me.LblCenaNetto.Size = New System.Drawing.Size(110, 14)
        Me.LblCenaNetto.TabIndex = 21
        Me.LblCenaNetto.Text = "Cena netto"
        Me.LblCenaNetto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtCenaNetto
        '
        Me.TxtCenaNetto.Location = New System.Drawing.Point(12, 249)
        Me.TxtCenaNetto.MaxLength = 10
        Me.TxtCenaNetto.Name = "TxtCenaNetto"
        Me.TxtCenaNetto.Size = New System.Drawing.Size(110, 22)
        Me.TxtCenaNetto.TabIndex = 8
        Me.TxtCenaNetto.Tag = ""
        Me.TxtCenaNetto.Text = "0,00"
        Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWaga
        '
        Me.LblWaga.Location = New System.Drawing.Point(15, 26)
        Me.LblWaga.Name = "LblWaga"
        Me.LblWaga.Size = New System.Drawing.Size(111, 24)
        Me.LblWaga.TabIndex = 19
        Me.LblWaga.Text = "Waga [kg]"
        Me.LblWaga.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtWaga
        '
        Me.TxtWaga.Location = New System.Drawing.Point(15, 55)
        Me.TxtWaga.MaxLength = 10
        Me.TxtWaga.Name = "TxtWaga"
        Me.TxtWaga.Size = New System.Drawing.Size(111, 22)
        Me.TxtWaga.TabIndex = 4
        Me.TxtWaga.Tag = ""
        Me.TxtWaga.Text = "0,0000"
        Me.TxtWaga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(12, 34)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(120, 24)
        Me.LblStawkaVat.TabIndex = 17
        Me.LblStawkaVat.Text = "Stawka vat"
        Me.LblStawkaVat.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(12, 63)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(110, 24)
        Me.CboStawkaVat.TabIndex = 6
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxSprzedaz)
        Me.PnlFill.Controls.Add(Me.GBoxMagazyn)
        Me.PnlFill.Controls.Add(Me.GBox)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1064, 485)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxSprzedaz
        '
        Me.GBoxSprzedaz.Controls.Add(Me.Label4)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtOpis)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtZwolnieniePrzepis)
        Me.GBoxSprzedaz.Controls.Add(Me.LblPrzepisZwolnienia)
        Me.GBoxSprzedaz.Controls.Add(Me.CboZwolnienie)
        Me.GBoxSprzedaz.Controls.Add(Me.Label38)
        Me.GBoxSprzedaz.Controls.Add(Me.LblJpk_V7_TypDokumentu)
        Me.GBoxSprzedaz.Controls.Add(Me.CboJPK_GTU)
        Me.GBoxSprzedaz.Controls.Add(Me.LblNrKontaMaNetto)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtNrKontaMaNetto)
        Me.GBoxSprzedaz.Controls.Add(Me.CboVatOd)
        Me.GBoxSprzedaz.Controls.Add(Me.CboStawkaVat)
        Me.GBoxSprzedaz.Controls.Add(Me.LblStawkaVat)
        Me.GBoxSprzedaz.Controls.Add(Me.LblCenaOd)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtCenaBrutto)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtCenaNetto)
        Me.GBoxSprzedaz.Controls.Add(Me.LblCenaNetto)
        Me.GBoxSprzedaz.Controls.Add(Me.TxtOpisDod)
        Me.GBoxSprzedaz.Controls.Add(Me.LblCenaBrutto)
        Me.GBoxSprzedaz.Controls.Add(Me.LblOpisDod)
        Me.GBoxSprzedaz.Location = New System.Drawing.Point(535, 0)
        Me.GBoxSprzedaz.Name = "GBoxSprzedaz"
        Me.GBoxSprzedaz.Size = New System.Drawing.Size(524, 443)
        Me.GBoxSprzedaz.TabIndex = 3
        Me.GBoxSprzedaz.TabStop = False
        Me.GBoxSprzedaz.Text = "Sprzedaż"
        '
        'LblJpk_V7_TypDokumentu
        '
        Me.LblJpk_V7_TypDokumentu.AutoSize = True
        Me.LblJpk_V7_TypDokumentu.Location = New System.Drawing.Point(276, 42)
        Me.LblJpk_V7_TypDokumentu.Name = "LblJpk_V7_TypDokumentu"
        Me.LblJpk_V7_TypDokumentu.Size = New System.Drawing.Size(123, 16)
        Me.LblJpk_V7_TypDokumentu.TabIndex = 40
        Me.LblJpk_V7_TypDokumentu.Text = "Symbol GTU (VAT)"
        '
        'CboJPK_GTU
        '
        Me.CboJPK_GTU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJPK_GTU.Items.AddRange(New Object() {"", "GTU_01", "GTU_02", "GTU_03", "GTU_04", "GTU_05", "GTU_06", "GTU_07", "GTU_08", "GTU_09", "GTU_10", "GTU_11", "GTU_12", "GTU_13"})
        Me.CboJPK_GTU.Location = New System.Drawing.Point(276, 63)
        Me.CboJPK_GTU.Name = "CboJPK_GTU"
        Me.CboJPK_GTU.Size = New System.Drawing.Size(120, 24)
        Me.CboJPK_GTU.TabIndex = 39
        '
        'LblNrKontaMaNetto
        '
        Me.LblNrKontaMaNetto.AutoSize = True
        Me.LblNrKontaMaNetto.Location = New System.Drawing.Point(273, 229)
        Me.LblNrKontaMaNetto.Name = "LblNrKontaMaNetto"
        Me.LblNrKontaMaNetto.Size = New System.Drawing.Size(172, 16)
        Me.LblNrKontaMaNetto.TabIndex = 32
        Me.LblNrKontaMaNetto.Text = "Numer konta MA (sprzedaż)"
        '
        'TxtNrKontaMaNetto
        '
        Me.TxtNrKontaMaNetto.Location = New System.Drawing.Point(276, 249)
        Me.TxtNrKontaMaNetto.MaxLength = 50
        Me.TxtNrKontaMaNetto.Name = "TxtNrKontaMaNetto"
        Me.TxtNrKontaMaNetto.Size = New System.Drawing.Size(235, 22)
        Me.TxtNrKontaMaNetto.TabIndex = 10
        Me.TxtNrKontaMaNetto.Tag = ""
        '
        'GBoxMagazyn
        '
        Me.GBoxMagazyn.Controls.Add(Me.TxtStanMin)
        Me.GBoxMagazyn.Controls.Add(Me.Label3)
        Me.GBoxMagazyn.Controls.Add(Me.TxtWaga)
        Me.GBoxMagazyn.Controls.Add(Me.LblWaga)
        Me.GBoxMagazyn.Location = New System.Drawing.Point(3, 345)
        Me.GBoxMagazyn.Name = "GBoxMagazyn"
        Me.GBoxMagazyn.Size = New System.Drawing.Size(529, 98)
        Me.GBoxMagazyn.TabIndex = 2
        Me.GBoxMagazyn.TabStop = False
        Me.GBoxMagazyn.Text = "Magazyn"
        '
        'TxtStanMin
        '
        Me.TxtStanMin.Location = New System.Drawing.Point(136, 55)
        Me.TxtStanMin.MaxLength = 10
        Me.TxtStanMin.Name = "TxtStanMin"
        Me.TxtStanMin.Size = New System.Drawing.Size(111, 22)
        Me.TxtStanMin.TabIndex = 20
        Me.TxtStanMin.Tag = ""
        Me.TxtStanMin.Text = "0,0000"
        Me.TxtStanMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(136, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Stan min."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtZwolnieniePrzepis
        '
        Me.TxtZwolnieniePrzepis.Location = New System.Drawing.Point(12, 184)
        Me.TxtZwolnieniePrzepis.MaxLength = 100
        Me.TxtZwolnieniePrzepis.Name = "TxtZwolnieniePrzepis"
        Me.TxtZwolnieniePrzepis.Size = New System.Drawing.Size(491, 22)
        Me.TxtZwolnieniePrzepis.TabIndex = 53
        '
        'LblPrzepisZwolnienia
        '
        Me.LblPrzepisZwolnienia.AutoSize = True
        Me.LblPrzepisZwolnienia.Location = New System.Drawing.Point(10, 164)
        Me.LblPrzepisZwolnienia.Name = "LblPrzepisZwolnienia"
        Me.LblPrzepisZwolnienia.Size = New System.Drawing.Size(295, 16)
        Me.LblPrzepisZwolnienia.TabIndex = 54
        Me.LblPrzepisZwolnienia.Text = "Przepis, dyrektywa lub inna podstawa zwolnienia"
        '
        'CboZwolnienie
        '
        Me.CboZwolnienie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZwolnienie.Location = New System.Drawing.Point(11, 123)
        Me.CboZwolnienie.Name = "CboZwolnienie"
        Me.CboZwolnienie.Size = New System.Drawing.Size(388, 24)
        Me.CboZwolnienie.TabIndex = 51
        Me.CboZwolnienie.Tag = "DEFAULT"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(9, 101)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 16)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Zwolnienie VAT"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 353)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Opis"
        '
        'frmTowar
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1064, 522)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTowar"
        Me.Text = "Towar"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        CType(Me.TxtPrecyzja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxSprzedaz.ResumeLayout(False)
        Me.GBoxSprzedaz.PerformLayout()
        Me.GBoxMagazyn.ResumeLayout(False)
        Me.GBoxMagazyn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As GroupBox
    Friend WithEvents TxtOpisDod As TextBox
    Friend WithEvents LblOpisDod As Label
    Friend WithEvents LblCenaBrutto As Label
    Friend WithEvents TxtCenaBrutto As TextBox
    Friend WithEvents LblCenaOd As Label
    Friend WithEvents CboVatOd As ComboBox
    Friend WithEvents LblPkwiu As Label
    Friend WithEvents TxtPkwiu As TextBox
    Friend WithEvents LblCenaNetto As Label
    Friend WithEvents TxtCenaNetto As TextBox
    Friend WithEvents LblStawkaVat As Label
    Friend WithEvents CboStawkaVat As ComboBox
    Friend WithEvents LblJm As Label
    Friend WithEvents CboJm As ComboBox
    Friend WithEvents LblGrupa As Label
    Friend WithEvents CboGrupaTowarow As ComboBox
    Friend WithEvents TxtOpis As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblWaga As Label
    Friend WithEvents TxtWaga As TextBox
    Friend WithEvents ChkObslugaMagazynu As CheckBox
    Friend WithEvents TxtPrecyzja As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtIloscNaDok As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PnlFill As Panel
    Friend WithEvents GBoxSprzedaz As GroupBox
    Friend WithEvents GBoxMagazyn As GroupBox
    Friend WithEvents TxtStanMin As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNrKontaMaNetto As TextBox
    Friend WithEvents LblNrKontaMaNetto As Label
    Friend WithEvents LblJpk_V7_TypDokumentu As Label
    Friend WithEvents CboJPK_GTU As ComboBox
    Friend WithEvents TxtZwolnieniePrzepis As TextBox
    Friend WithEvents LblPrzepisZwolnienia As Label
    Friend WithEvents CboZwolnienie As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label4 As Label
End Class
