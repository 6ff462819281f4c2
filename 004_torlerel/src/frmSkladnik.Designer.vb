<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnik
    Inherits frmBaseDbItem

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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladnik))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtZwolnieniePrzepis = New System.Windows.Forms.TextBox()
        Me.LblPrzepisZwolnienia = New System.Windows.Forms.Label()
        Me.CboZwolnienie = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ChkObInfEnCieplna = New System.Windows.Forms.CheckBox()
        Me.LblJpk_V7_TypDokumentu = New System.Windows.Forms.Label()
        Me.CboJPK_GTU = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtNrKontaVatEksport = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNrKonta4XXEksport = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOpisDod = New System.Windows.Forms.TextBox()
        Me.LblOpisDod = New System.Windows.Forms.Label()
        Me.LblCenaBrutto = New System.Windows.Forms.Label()
        Me.TxtCenaBrutto = New System.Windows.Forms.TextBox()
        Me.LblCenaOd = New System.Windows.Forms.Label()
        Me.CboVatOd = New System.Windows.Forms.ComboBox()
        Me.LblPkwiu = New System.Windows.Forms.Label()
        Me.TxtPkwiu = New System.Windows.Forms.TextBox()
        Me.LblCenaNetto = New System.Windows.Forms.Label()
        Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
        Me.LblIlosc = New System.Windows.Forms.Label()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblZestaw = New System.Windows.Forms.Label()
        Me.CboZestaw = New System.Windows.Forms.ComboBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(523, 689)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtZwolnieniePrzepis)
        Me.GBox.Controls.Add(Me.LblPrzepisZwolnienia)
        Me.GBox.Controls.Add(Me.CboZwolnienie)
        Me.GBox.Controls.Add(Me.Label38)
        Me.GBox.Controls.Add(Me.ChkObInfEnCieplna)
        Me.GBox.Controls.Add(Me.LblJpk_V7_TypDokumentu)
        Me.GBox.Controls.Add(Me.CboJPK_GTU)
        Me.GBox.Controls.Add(Me.GroupBox1)
        Me.GBox.Controls.Add(Me.TxtOpisDod)
        Me.GBox.Controls.Add(Me.LblOpisDod)
        Me.GBox.Controls.Add(Me.LblCenaBrutto)
        Me.GBox.Controls.Add(Me.TxtCenaBrutto)
        Me.GBox.Controls.Add(Me.LblCenaOd)
        Me.GBox.Controls.Add(Me.CboVatOd)
        Me.GBox.Controls.Add(Me.LblPkwiu)
        Me.GBox.Controls.Add(Me.TxtPkwiu)
        Me.GBox.Controls.Add(Me.LblCenaNetto)
        Me.GBox.Controls.Add(Me.TxtCenaNetto)
        Me.GBox.Controls.Add(Me.LblIlosc)
        Me.GBox.Controls.Add(Me.TxtIlosc)
        Me.GBox.Controls.Add(Me.LblStawkaVat)
        Me.GBox.Controls.Add(Me.CboStawkaVat)
        Me.GBox.Controls.Add(Me.LblJm)
        Me.GBox.Controls.Add(Me.CboJm)
        Me.GBox.Controls.Add(Me.LblZestaw)
        Me.GBox.Controls.Add(Me.CboZestaw)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(523, 689)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'TxtZwolnieniePrzepis
        '
        Me.TxtZwolnieniePrzepis.Location = New System.Drawing.Point(18, 304)
        Me.TxtZwolnieniePrzepis.MaxLength = 100
        Me.TxtZwolnieniePrzepis.Name = "TxtZwolnieniePrzepis"
        Me.TxtZwolnieniePrzepis.Size = New System.Drawing.Size(491, 22)
        Me.TxtZwolnieniePrzepis.TabIndex = 49
        '
        'LblPrzepisZwolnienia
        '
        Me.LblPrzepisZwolnienia.AutoSize = True
        Me.LblPrzepisZwolnienia.Location = New System.Drawing.Point(16, 284)
        Me.LblPrzepisZwolnienia.Name = "LblPrzepisZwolnienia"
        Me.LblPrzepisZwolnienia.Size = New System.Drawing.Size(295, 16)
        Me.LblPrzepisZwolnienia.TabIndex = 50
        Me.LblPrzepisZwolnienia.Text = "Przepis, dyrektywa lub inna podstawa zwolnienia"
        '
        'CboZwolnienie
        '
        Me.CboZwolnienie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZwolnienie.Location = New System.Drawing.Point(17, 243)
        Me.CboZwolnienie.Name = "CboZwolnienie"
        Me.CboZwolnienie.Size = New System.Drawing.Size(492, 24)
        Me.CboZwolnienie.TabIndex = 47
        Me.CboZwolnienie.Tag = "DEFAULT"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(15, 221)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 16)
        Me.Label38.TabIndex = 48
        Me.Label38.Text = "Zwolnienie VAT"
        '
        'ChkObInfEnCieplna
        '
        Me.ChkObInfEnCieplna.AutoSize = True
        Me.ChkObInfEnCieplna.Location = New System.Drawing.Point(14, 462)
        Me.ChkObInfEnCieplna.Name = "ChkObInfEnCieplna"
        Me.ChkObInfEnCieplna.Size = New System.Drawing.Size(293, 20)
        Me.ChkObInfEnCieplna.TabIndex = 39
        Me.ChkObInfEnCieplna.Text = "Obowiązek informacyjny dot. energii cieplnej"
        Me.ChkObInfEnCieplna.UseVisualStyleBackColor = True
        '
        'LblJpk_V7_TypDokumentu
        '
        Me.LblJpk_V7_TypDokumentu.AutoSize = True
        Me.LblJpk_V7_TypDokumentu.Location = New System.Drawing.Point(19, 345)
        Me.LblJpk_V7_TypDokumentu.Name = "LblJpk_V7_TypDokumentu"
        Me.LblJpk_V7_TypDokumentu.Size = New System.Drawing.Size(123, 16)
        Me.LblJpk_V7_TypDokumentu.TabIndex = 38
        Me.LblJpk_V7_TypDokumentu.Text = "Symbol GTU (VAT)"
        '
        'CboJPK_GTU
        '
        Me.CboJPK_GTU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJPK_GTU.Items.AddRange(New Object() {"", "GTU_01", "GTU_02", "GTU_03", "GTU_04", "GTU_05", "GTU_06", "GTU_07", "GTU_08", "GTU_09", "GTU_10", "GTU_11", "GTU_12", "GTU_13"})
        Me.CboJPK_GTU.Location = New System.Drawing.Point(19, 365)
        Me.CboJPK_GTU.Name = "CboJPK_GTU"
        Me.CboJPK_GTU.Size = New System.Drawing.Size(120, 24)
        Me.CboJPK_GTU.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtNrKontaVatEksport)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtNrKonta4XXEksport)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 498)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(495, 98)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Eksport dokumentów czynszowych "
        '
        'TxtNrKontaVatEksport
        '
        Me.TxtNrKontaVatEksport.Location = New System.Drawing.Point(355, 59)
        Me.TxtNrKontaVatEksport.MaxLength = 50
        Me.TxtNrKontaVatEksport.Name = "TxtNrKontaVatEksport"
        Me.TxtNrKontaVatEksport.Size = New System.Drawing.Size(119, 22)
        Me.TxtNrKontaVatEksport.TabIndex = 33
        Me.TxtNrKontaVatEksport.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Nr konta vat w zewnętrznym systemie (2XX-X)"
        '
        'TxtNrKonta4XXEksport
        '
        Me.TxtNrKonta4XXEksport.Location = New System.Drawing.Point(355, 29)
        Me.TxtNrKonta4XXEksport.MaxLength = 50
        Me.TxtNrKonta4XXEksport.Name = "TxtNrKonta4XXEksport"
        Me.TxtNrKonta4XXEksport.Size = New System.Drawing.Size(119, 22)
        Me.TxtNrKonta4XXEksport.TabIndex = 31
        Me.TxtNrKonta4XXEksport.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Nr konta kosztów w zewnętrznym systemie (4XX-X)"
        '
        'TxtOpisDod
        '
        Me.TxtOpisDod.Location = New System.Drawing.Point(19, 421)
        Me.TxtOpisDod.MaxLength = 250
        Me.TxtOpisDod.Name = "TxtOpisDod"
        Me.TxtOpisDod.Size = New System.Drawing.Size(490, 22)
        Me.TxtOpisDod.TabIndex = 29
        Me.TxtOpisDod.Tag = ""
        '
        'LblOpisDod
        '
        Me.LblOpisDod.AutoSize = True
        Me.LblOpisDod.Location = New System.Drawing.Point(14, 402)
        Me.LblOpisDod.Name = "LblOpisDod"
        Me.LblOpisDod.Size = New System.Drawing.Size(168, 16)
        Me.LblOpisDod.TabIndex = 28
        Me.LblOpisDod.Text = "Dod. informacje na fakturze"
        '
        'LblCenaBrutto
        '
        Me.LblCenaBrutto.Location = New System.Drawing.Point(398, 179)
        Me.LblCenaBrutto.Name = "LblCenaBrutto"
        Me.LblCenaBrutto.Size = New System.Drawing.Size(111, 14)
        Me.LblCenaBrutto.TabIndex = 27
        Me.LblCenaBrutto.Text = "Cena brutto"
        Me.LblCenaBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCenaBrutto
        '
        Me.TxtCenaBrutto.Location = New System.Drawing.Point(398, 198)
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
        Me.LblCenaOd.Location = New System.Drawing.Point(398, 119)
        Me.LblCenaOd.Name = "LblCenaOd"
        Me.LblCenaOd.Size = New System.Drawing.Size(101, 14)
        Me.LblCenaOd.TabIndex = 25
        Me.LblCenaOd.Text = "Vat licz od"
        '
        'CboVatOd
        '
        Me.CboVatOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOd.Location = New System.Drawing.Point(398, 138)
        Me.CboVatOd.Name = "CboVatOd"
        Me.CboVatOd.Size = New System.Drawing.Size(111, 24)
        Me.CboVatOd.TabIndex = 7
        '
        'LblPkwiu
        '
        Me.LblPkwiu.Location = New System.Drawing.Point(274, 69)
        Me.LblPkwiu.Name = "LblPkwiu"
        Me.LblPkwiu.Size = New System.Drawing.Size(100, 14)
        Me.LblPkwiu.TabIndex = 23
        Me.LblPkwiu.Text = "PKWiU"
        '
        'TxtPkwiu
        '
        Me.TxtPkwiu.Location = New System.Drawing.Point(274, 87)
        Me.TxtPkwiu.MaxLength = 50
        Me.TxtPkwiu.Name = "TxtPkwiu"
        Me.TxtPkwiu.Size = New System.Drawing.Size(235, 22)
        Me.TxtPkwiu.TabIndex = 3
        Me.TxtPkwiu.Tag = ""
        '
        'LblCenaNetto
        '
        Me.LblCenaNetto.Location = New System.Drawing.Point(274, 179)
        Me.LblCenaNetto.Name = "LblCenaNetto"
        Me.LblCenaNetto.Size = New System.Drawing.Size(110, 14)
        Me.LblCenaNetto.TabIndex = 21
        Me.LblCenaNetto.Text = "Cena netto"
        Me.LblCenaNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCenaNetto
        '
        Me.TxtCenaNetto.Location = New System.Drawing.Point(274, 198)
        Me.TxtCenaNetto.MaxLength = 10
        Me.TxtCenaNetto.Name = "TxtCenaNetto"
        Me.TxtCenaNetto.Size = New System.Drawing.Size(110, 22)
        Me.TxtCenaNetto.TabIndex = 8
        Me.TxtCenaNetto.Tag = ""
        Me.TxtCenaNetto.Text = "0,00"
        Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIlosc
        '
        Me.LblIlosc.Location = New System.Drawing.Point(14, 119)
        Me.LblIlosc.Name = "LblIlosc"
        Me.LblIlosc.Size = New System.Drawing.Size(111, 14)
        Me.LblIlosc.TabIndex = 19
        Me.LblIlosc.Text = "Ilość"
        Me.LblIlosc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(14, 138)
        Me.TxtIlosc.MaxLength = 10
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(111, 22)
        Me.TxtIlosc.TabIndex = 4
        Me.TxtIlosc.Tag = ""
        Me.TxtIlosc.Text = "0,0000"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(274, 119)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(120, 14)
        Me.LblStawkaVat.TabIndex = 17
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(274, 138)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(110, 24)
        Me.CboStawkaVat.TabIndex = 6
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(139, 119)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(120, 14)
        Me.LblJm.TabIndex = 15
        Me.LblJm.Text = "Jedn. miary"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(139, 138)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(111, 24)
        Me.CboJm.TabIndex = 5
        '
        'LblZestaw
        '
        Me.LblZestaw.Location = New System.Drawing.Point(14, 69)
        Me.LblZestaw.Name = "LblZestaw"
        Me.LblZestaw.Size = New System.Drawing.Size(130, 14)
        Me.LblZestaw.TabIndex = 13
        Me.LblZestaw.Text = "Zestaw"
        '
        'CboZestaw
        '
        Me.CboZestaw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZestaw.Location = New System.Drawing.Point(14, 87)
        Me.CboZestaw.Name = "CboZestaw"
        Me.CboZestaw.Size = New System.Drawing.Size(236, 24)
        Me.CboZestaw.TabIndex = 2
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(442, 18)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(72, 14)
        Me.LblSort.TabIndex = 11
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(442, 37)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(67, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(14, 601)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(120, 17)
        Me.LblOpis.TabIndex = 10
        Me.LblOpis.Text = "Opis"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(14, 621)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(495, 47)
        Me.TxtOpis.TabIndex = 10
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(413, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmSkladnik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(523, 726)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSkladnik"
        Me.Text = "Składnik opłat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblZestaw As System.Windows.Forms.Label
    Friend WithEvents CboZestaw As System.Windows.Forms.ComboBox
    Friend WithEvents LblIlosc As System.Windows.Forms.Label
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents LblCenaNetto As System.Windows.Forms.Label
    Friend WithEvents TxtCenaNetto As System.Windows.Forms.TextBox
    Friend WithEvents LblPkwiu As System.Windows.Forms.Label
    Friend WithEvents TxtPkwiu As System.Windows.Forms.TextBox
    Friend WithEvents LblCenaOd As System.Windows.Forms.Label
    Friend WithEvents LblCenaBrutto As System.Windows.Forms.Label
    Friend WithEvents TxtCenaBrutto As System.Windows.Forms.TextBox
    Friend WithEvents TxtOpisDod As System.Windows.Forms.TextBox
    Friend WithEvents LblOpisDod As System.Windows.Forms.Label
    Friend WithEvents TxtNrKonta4XXEksport As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrKontaVatEksport As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblJpk_V7_TypDokumentu As System.Windows.Forms.Label
    Friend WithEvents CboJPK_GTU As System.Windows.Forms.ComboBox
    Friend WithEvents ChkObInfEnCieplna As System.Windows.Forms.CheckBox
    Friend WithEvents TxtZwolnieniePrzepis As System.Windows.Forms.TextBox
    Friend WithEvents LblPrzepisZwolnienia As System.Windows.Forms.Label
    Friend WithEvents CboZwolnienie As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents CboVatOd As ComboBox
End Class
