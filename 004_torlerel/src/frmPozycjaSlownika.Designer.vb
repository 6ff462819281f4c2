<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaSlownika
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

    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents CboZestawSkladnikow As System.Windows.Forms.ComboBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabPageOgolne As System.Windows.Forms.TabPage
    Friend WithEvents CboRachunekBankowyZ As System.Windows.Forms.ComboBox
    Friend WithEvents LblRachunekBankowyZ As System.Windows.Forms.Label
    Friend WithEvents ChkAktywny As System.Windows.Forms.CheckBox
    Friend WithEvents LblNip As System.Windows.Forms.Label
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents TxtMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaSlownika As System.Windows.Forms.TextBox
    Friend WithEvents TxtNrWSlowniku As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkVat As System.Windows.Forms.CheckBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend WithEvents LblUlica As System.Windows.Forms.Label
    Friend WithEvents LblMiejscowosc As System.Windows.Forms.Label
    Friend WithEvents CboKraj As System.Windows.Forms.ComboBox
    Friend WithEvents LblKraj As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSlownika As System.Windows.Forms.Label
    Friend WithEvents LblNrWSlowniku As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TabPageRachunki As System.Windows.Forms.TabPage
    Friend WithEvents PnlRachFill As System.Windows.Forms.Panel
    Friend WithEvents ListVRach As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlRachTop As System.Windows.Forms.Panel
    Friend WithEvents TBarRach As System.Windows.Forms.ToolBar
    Friend WithEvents TBarRachOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRachSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRachDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRachSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRachGen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPageDod As System.Windows.Forms.TabPage
    Friend WithEvents GBoxDod02 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents GBoxDod01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblTelefonKomorkowySms As System.Windows.Forms.Label
    Friend WithEvents TxtTelefonKomorkowySms As System.Windows.Forms.TextBox
    Friend WithEvents ChkEmailSendOplaty As System.Windows.Forms.CheckBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents TxtFax As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents TabPageBank As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CboBankNazwa As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBankSendInfo As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtBankPoczta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBankUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblRachunekBankowyWypl As System.Windows.Forms.Label
    Friend WithEvents TxtRachBankowyWypl As System.Windows.Forms.TextBox
    Friend WithEvents TabPageINet As System.Windows.Forms.TabPage
    Friend WithEvents GBoxINet01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtLoginPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkPokazHaslo As System.Windows.Forms.CheckBox
    Friend WithEvents BtINetGenAuto As System.Windows.Forms.Button
    Friend WithEvents ChkINet As System.Windows.Forms.CheckBox
    Friend WithEvents LblLogin As System.Windows.Forms.Label
    Friend WithEvents TxtLogin As System.Windows.Forms.TextBox
    Friend WithEvents LblHaslo2 As System.Windows.Forms.Label
    Friend WithEvents TxtINetPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents LblHaslo As System.Windows.Forms.Label
    Friend WithEvents TxtINetPwd As System.Windows.Forms.TextBox
    Friend WithEvents LblINetUserName As System.Windows.Forms.Label
    Friend WithEvents TxtINetUserName As System.Windows.Forms.TextBox
    Friend WithEvents TabPageCzl As System.Windows.Forms.TabPage
    Friend WithEvents PnlCzl As System.Windows.Forms.Panel
    Friend WithEvents GBoxCzlonk As System.Windows.Forms.GroupBox
    Friend WithEvents ChkCzlonek As System.Windows.Forms.CheckBox
    Friend WithEvents CboRodzajCzlonka As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlNumer As System.Windows.Forms.TextBox
    Friend WithEvents ChkCzlSkreslony As System.Windows.Forms.CheckBox
    Friend WithEvents DtCzlDataPrzyjecia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtPesel As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlPodstawaSkreslenia As System.Windows.Forms.TextBox
    Friend WithEvents DtCzlDataSkreslenia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlPodstawaPrzyjecia As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlInfDod As System.Windows.Forms.TextBox
    Friend WithEvents BtReSetPwd As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtInfoLokal As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtKodVatEu As System.Windows.Forms.TextBox
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ChkEksportDokSprz As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtKodTIN As System.Windows.Forms.TextBox
    Friend WithEvents ChkPodmiotPowiazany As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ListVAdresyEmail As System.Windows.Forms.ListView
    Friend WithEvents ImgListVAdresyEmail As System.Windows.Forms.ImageList
    Friend WithEvents CHAdresEmailEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdresEmailNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdresEmailZgoda As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuAdresyEmail As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuAdresyEmailAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuAdresyEmailOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuAdresyEmailSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuAdresyEmailDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtImportFromRegon As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtIDWew As System.Windows.Forms.TextBox
    Friend WithEvents ChkJST As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGV As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents CboPodmiot3Rola As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CboPodmiot3RodzajIden As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaSlownika))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPageCzl = New System.Windows.Forms.TabPage()
        Me.PnlCzl = New System.Windows.Forms.Panel()
        Me.GBoxCzlonk = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtCzlInfDod = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCzlPodstawaSkreslenia = New System.Windows.Forms.TextBox()
        Me.DtCzlDataSkreslenia = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtCzlPodstawaPrzyjecia = New System.Windows.Forms.TextBox()
        Me.DtCzlDataPrzyjecia = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtPesel = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCzlNumer = New System.Windows.Forms.TextBox()
        Me.ChkCzlSkreslony = New System.Windows.Forms.CheckBox()
        Me.ChkCzlonek = New System.Windows.Forms.CheckBox()
        Me.CboRodzajCzlonka = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPageINet = New System.Windows.Forms.TabPage()
        Me.GBoxINet01 = New System.Windows.Forms.GroupBox()
        Me.BtReSetPwd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtLoginPwd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkPokazHaslo = New System.Windows.Forms.CheckBox()
        Me.BtINetGenAuto = New System.Windows.Forms.Button()
        Me.ChkINet = New System.Windows.Forms.CheckBox()
        Me.LblLogin = New System.Windows.Forms.Label()
        Me.TxtLogin = New System.Windows.Forms.TextBox()
        Me.LblHaslo2 = New System.Windows.Forms.Label()
        Me.TxtINetPwd2 = New System.Windows.Forms.TextBox()
        Me.LblHaslo = New System.Windows.Forms.Label()
        Me.TxtINetPwd = New System.Windows.Forms.TextBox()
        Me.LblINetUserName = New System.Windows.Forms.Label()
        Me.TxtINetUserName = New System.Windows.Forms.TextBox()
        Me.TabPageBank = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CboBankNazwa = New System.Windows.Forms.ComboBox()
        Me.ChkBankSendInfo = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtBankPoczta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBankUlica = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblRachunekBankowyWypl = New System.Windows.Forms.Label()
        Me.TxtRachBankowyWypl = New System.Windows.Forms.TextBox()
        Me.TabPageDod = New System.Windows.Forms.TabPage()
        Me.GBoxDod02 = New System.Windows.Forms.GroupBox()
        Me.ChkEksportDokSprz = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtInfoLokal = New System.Windows.Forms.TextBox()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.GBoxDod01 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ListVAdresyEmail = New System.Windows.Forms.ListView()
        Me.CHAdresEmailEmail = New System.Windows.Forms.ColumnHeader()
        Me.CHAdresEmailNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHAdresEmailZgoda = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuAdresyEmail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuAdresyEmailAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuAdresyEmailOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuAdresyEmailSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuAdresyEmailDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListVAdresyEmail = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTelefonKomorkowySms = New System.Windows.Forms.Label()
        Me.TxtTelefonKomorkowySms = New System.Windows.Forms.TextBox()
        Me.ChkEmailSendOplaty = New System.Windows.Forms.CheckBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.LblTelefon = New System.Windows.Forms.Label()
        Me.TxtTelefon = New System.Windows.Forms.TextBox()
        Me.TabPageRachunki = New System.Windows.Forms.TabPage()
        Me.PnlRachFill = New System.Windows.Forms.Panel()
        Me.ListVRach = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.PnlRachTop = New System.Windows.Forms.Panel()
        Me.TBarRach = New System.Windows.Forms.ToolBar()
        Me.TBarRachOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarRachSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarRachDelete = New System.Windows.Forms.ToolBarButton()
        Me.TBarRachSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarRachGen = New System.Windows.Forms.ToolBarButton()
        Me.TabPageOgolne = New System.Windows.Forms.TabPage()
        Me.CboPodmiot3Rola = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CboPodmiot3RodzajIden = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ChkGV = New System.Windows.Forms.CheckBox()
        Me.ChkJST = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtIDWew = New System.Windows.Forms.TextBox()
        Me.BtImportFromRegon = New System.Windows.Forms.Button()
        Me.ChkPodmiotPowiazany = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtKodTIN = New System.Windows.Forms.TextBox()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtKodVatEu = New System.Windows.Forms.TextBox()
        Me.CboRachunekBankowyZ = New System.Windows.Forms.ComboBox()
        Me.LblRachunekBankowyZ = New System.Windows.Forms.Label()
        Me.ChkAktywny = New System.Windows.Forms.CheckBox()
        Me.LblNip = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.TxtMiejscowosc = New System.Windows.Forms.TextBox()
        Me.TxtNazwaSlownika = New System.Windows.Forms.TextBox()
        Me.TxtNrWSlowniku = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ChkVat = New System.Windows.Forms.CheckBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.LblMiejscowosc = New System.Windows.Forms.Label()
        Me.CboKraj = New System.Windows.Forms.ComboBox()
        Me.LblKraj = New System.Windows.Forms.Label()
        Me.LblNazwaSlownika = New System.Windows.Forms.Label()
        Me.LblNrWSlowniku = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.TabPageCzl.SuspendLayout()
        Me.PnlCzl.SuspendLayout()
        Me.GBoxCzlonk.SuspendLayout()
        Me.TabPageINet.SuspendLayout()
        Me.GBoxINet01.SuspendLayout()
        Me.TabPageBank.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageDod.SuspendLayout()
        Me.GBoxDod02.SuspendLayout()
        Me.GBoxDod01.SuspendLayout()
        Me.CtxMnuAdresyEmail.SuspendLayout()
        Me.TabPageRachunki.SuspendLayout()
        Me.PnlRachFill.SuspendLayout()
        Me.PnlRachTop.SuspendLayout()
        Me.TabPageOgolne.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(557, 581)
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Forsa.ico")
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "NewView16.ico")
        '
        'TabPageCzl
        '
        Me.TabPageCzl.Controls.Add(Me.PnlCzl)
        Me.TabPageCzl.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCzl.Name = "TabPageCzl"
        Me.TabPageCzl.Size = New System.Drawing.Size(549, 552)
        Me.TabPageCzl.TabIndex = 5
        Me.TabPageCzl.Text = "Inf. członk."
        Me.TabPageCzl.UseVisualStyleBackColor = True
        '
        'PnlCzl
        '
        Me.PnlCzl.Controls.Add(Me.GBoxCzlonk)
        Me.PnlCzl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlCzl.Location = New System.Drawing.Point(0, 0)
        Me.PnlCzl.Name = "PnlCzl"
        Me.PnlCzl.Size = New System.Drawing.Size(549, 552)
        Me.PnlCzl.TabIndex = 0
        '
        'GBoxCzlonk
        '
        Me.GBoxCzlonk.Controls.Add(Me.Label13)
        Me.GBoxCzlonk.Controls.Add(Me.TxtCzlInfDod)
        Me.GBoxCzlonk.Controls.Add(Me.Label11)
        Me.GBoxCzlonk.Controls.Add(Me.TxtCzlPodstawaSkreslenia)
        Me.GBoxCzlonk.Controls.Add(Me.DtCzlDataSkreslenia)
        Me.GBoxCzlonk.Controls.Add(Me.Label12)
        Me.GBoxCzlonk.Controls.Add(Me.Label10)
        Me.GBoxCzlonk.Controls.Add(Me.TxtCzlPodstawaPrzyjecia)
        Me.GBoxCzlonk.Controls.Add(Me.DtCzlDataPrzyjecia)
        Me.GBoxCzlonk.Controls.Add(Me.Label9)
        Me.GBoxCzlonk.Controls.Add(Me.Label8)
        Me.GBoxCzlonk.Controls.Add(Me.TxtPesel)
        Me.GBoxCzlonk.Controls.Add(Me.Label7)
        Me.GBoxCzlonk.Controls.Add(Me.TxtCzlNumer)
        Me.GBoxCzlonk.Controls.Add(Me.ChkCzlSkreslony)
        Me.GBoxCzlonk.Controls.Add(Me.ChkCzlonek)
        Me.GBoxCzlonk.Controls.Add(Me.CboRodzajCzlonka)
        Me.GBoxCzlonk.Controls.Add(Me.Label6)
        Me.GBoxCzlonk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxCzlonk.Location = New System.Drawing.Point(0, 0)
        Me.GBoxCzlonk.Name = "GBoxCzlonk"
        Me.GBoxCzlonk.Size = New System.Drawing.Size(549, 552)
        Me.GBoxCzlonk.TabIndex = 0
        Me.GBoxCzlonk.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(139, 16)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Informacje dodatkowe"
        '
        'TxtCzlInfDod
        '
        Me.TxtCzlInfDod.Location = New System.Drawing.Point(8, 203)
        Me.TxtCzlInfDod.MaxLength = 100
        Me.TxtCzlInfDod.Name = "TxtCzlInfDod"
        Me.TxtCzlInfDod.Size = New System.Drawing.Size(516, 22)
        Me.TxtCzlInfDod.TabIndex = 80
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(144, 324)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 16)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Podstawa / numer uchwały"
        '
        'TxtCzlPodstawaSkreslenia
        '
        Me.TxtCzlPodstawaSkreslenia.Location = New System.Drawing.Point(144, 344)
        Me.TxtCzlPodstawaSkreslenia.MaxLength = 50
        Me.TxtCzlPodstawaSkreslenia.Name = "TxtCzlPodstawaSkreslenia"
        Me.TxtCzlPodstawaSkreslenia.Size = New System.Drawing.Size(380, 22)
        Me.TxtCzlPodstawaSkreslenia.TabIndex = 79
        '
        'DtCzlDataSkreslenia
        '
        Me.DtCzlDataSkreslenia.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtCzlDataSkreslenia.Location = New System.Drawing.Point(8, 344)
        Me.DtCzlDataSkreslenia.Name = "DtCzlDataSkreslenia"
        Me.DtCzlDataSkreslenia.Size = New System.Drawing.Size(118, 22)
        Me.DtCzlDataSkreslenia.TabIndex = 78
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 324)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 16)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Data skreślenia"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(144, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 16)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Podstawa / numer uchwały"
        '
        'TxtCzlPodstawaPrzyjecia
        '
        Me.TxtCzlPodstawaPrzyjecia.Location = New System.Drawing.Point(144, 140)
        Me.TxtCzlPodstawaPrzyjecia.MaxLength = 50
        Me.TxtCzlPodstawaPrzyjecia.Name = "TxtCzlPodstawaPrzyjecia"
        Me.TxtCzlPodstawaPrzyjecia.Size = New System.Drawing.Size(380, 22)
        Me.TxtCzlPodstawaPrzyjecia.TabIndex = 76
        '
        'DtCzlDataPrzyjecia
        '
        Me.DtCzlDataPrzyjecia.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtCzlDataPrzyjecia.Location = New System.Drawing.Point(8, 140)
        Me.DtCzlDataPrzyjecia.Name = "DtCzlDataPrzyjecia"
        Me.DtCzlDataPrzyjecia.Size = New System.Drawing.Size(118, 22)
        Me.DtCzlDataPrzyjecia.TabIndex = 75
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 16)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Data przyjęcia"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(398, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 16)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "PESEL"
        '
        'TxtPesel
        '
        Me.TxtPesel.Location = New System.Drawing.Point(398, 78)
        Me.TxtPesel.MaxLength = 11
        Me.TxtPesel.Name = "TxtPesel"
        Me.TxtPesel.Size = New System.Drawing.Size(126, 22)
        Me.TxtPesel.TabIndex = 74
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(262, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Numer czł."
        '
        'TxtCzlNumer
        '
        Me.TxtCzlNumer.Location = New System.Drawing.Point(262, 78)
        Me.TxtCzlNumer.MaxLength = 10
        Me.TxtCzlNumer.Name = "TxtCzlNumer"
        Me.TxtCzlNumer.Size = New System.Drawing.Size(124, 22)
        Me.TxtCzlNumer.TabIndex = 73
        '
        'ChkCzlSkreslony
        '
        Me.ChkCzlSkreslony.AutoSize = True
        Me.ChkCzlSkreslony.Location = New System.Drawing.Point(8, 285)
        Me.ChkCzlSkreslony.Name = "ChkCzlSkreslony"
        Me.ChkCzlSkreslony.Size = New System.Drawing.Size(89, 20)
        Me.ChkCzlSkreslony.TabIndex = 77
        Me.ChkCzlSkreslony.Text = "Skreślony"
        Me.ChkCzlSkreslony.UseVisualStyleBackColor = True
        '
        'ChkCzlonek
        '
        Me.ChkCzlonek.AutoSize = True
        Me.ChkCzlonek.Location = New System.Drawing.Point(8, 21)
        Me.ChkCzlonek.Name = "ChkCzlonek"
        Me.ChkCzlonek.Size = New System.Drawing.Size(80, 20)
        Me.ChkCzlonek.TabIndex = 71
        Me.ChkCzlonek.Text = "Członek"
        Me.ChkCzlonek.UseVisualStyleBackColor = True
        '
        'CboRodzajCzlonka
        '
        Me.CboRodzajCzlonka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajCzlonka.Location = New System.Drawing.Point(8, 78)
        Me.CboRodzajCzlonka.Name = "CboRodzajCzlonka"
        Me.CboRodzajCzlonka.Size = New System.Drawing.Size(240, 24)
        Me.CboRodzajCzlonka.TabIndex = 72
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 16)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Rodzaj"
        '
        'TabPageINet
        '
        Me.TabPageINet.Controls.Add(Me.GBoxINet01)
        Me.TabPageINet.Location = New System.Drawing.Point(4, 25)
        Me.TabPageINet.Name = "TabPageINet"
        Me.TabPageINet.Size = New System.Drawing.Size(549, 552)
        Me.TabPageINet.TabIndex = 2
        Me.TabPageINet.Text = "Internet"
        Me.TabPageINet.UseVisualStyleBackColor = True
        '
        'GBoxINet01
        '
        Me.GBoxINet01.Controls.Add(Me.BtReSetPwd)
        Me.GBoxINet01.Controls.Add(Me.Label2)
        Me.GBoxINet01.Controls.Add(Me.TxtLoginPwd)
        Me.GBoxINet01.Controls.Add(Me.Label1)
        Me.GBoxINet01.Controls.Add(Me.ChkPokazHaslo)
        Me.GBoxINet01.Controls.Add(Me.BtINetGenAuto)
        Me.GBoxINet01.Controls.Add(Me.ChkINet)
        Me.GBoxINet01.Controls.Add(Me.LblLogin)
        Me.GBoxINet01.Controls.Add(Me.TxtLogin)
        Me.GBoxINet01.Controls.Add(Me.LblHaslo2)
        Me.GBoxINet01.Controls.Add(Me.TxtINetPwd2)
        Me.GBoxINet01.Controls.Add(Me.LblHaslo)
        Me.GBoxINet01.Controls.Add(Me.TxtINetPwd)
        Me.GBoxINet01.Controls.Add(Me.LblINetUserName)
        Me.GBoxINet01.Controls.Add(Me.TxtINetUserName)
        Me.GBoxINet01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxINet01.Location = New System.Drawing.Point(0, 0)
        Me.GBoxINet01.Name = "GBoxINet01"
        Me.GBoxINet01.Size = New System.Drawing.Size(549, 552)
        Me.GBoxINet01.TabIndex = 0
        Me.GBoxINet01.TabStop = False
        '
        'BtReSetPwd
        '
        Me.BtReSetPwd.Location = New System.Drawing.Point(11, 295)
        Me.BtReSetPwd.Name = "BtReSetPwd"
        Me.BtReSetPwd.Size = New System.Drawing.Size(158, 27)
        Me.BtReSetPwd.TabIndex = 43
        Me.BtReSetPwd.Text = "Resetuj hasło w ELVONIX"
        Me.BtReSetPwd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(367, 237)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Hasło"
        '
        'TxtLoginPwd
        '
        Me.TxtLoginPwd.Location = New System.Drawing.Point(370, 257)
        Me.TxtLoginPwd.MaxLength = 50
        Me.TxtLoginPwd.Name = "TxtLoginPwd"
        Me.TxtLoginPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtLoginPwd.Size = New System.Drawing.Size(132, 22)
        Me.TxtLoginPwd.TabIndex = 41
        Me.TxtLoginPwd.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Nazwa użytkownika"
        '
        'ChkPokazHaslo
        '
        Me.ChkPokazHaslo.AutoSize = True
        Me.ChkPokazHaslo.Location = New System.Drawing.Point(11, 145)
        Me.ChkPokazHaslo.Name = "ChkPokazHaslo"
        Me.ChkPokazHaslo.Size = New System.Drawing.Size(106, 20)
        Me.ChkPokazHaslo.TabIndex = 39
        Me.ChkPokazHaslo.Text = "Pokaż hasło"
        Me.ChkPokazHaslo.UseVisualStyleBackColor = True
        '
        'BtINetGenAuto
        '
        Me.BtINetGenAuto.Location = New System.Drawing.Point(218, 138)
        Me.BtINetGenAuto.Name = "BtINetGenAuto"
        Me.BtINetGenAuto.Size = New System.Drawing.Size(284, 28)
        Me.BtINetGenAuto.TabIndex = 38
        Me.BtINetGenAuto.Text = "Generuj automatycznie (kod i hasło)"
        Me.BtINetGenAuto.UseVisualStyleBackColor = True
        '
        'ChkINet
        '
        Me.ChkINet.AutoSize = True
        Me.ChkINet.Location = New System.Drawing.Point(11, 32)
        Me.ChkINet.Name = "ChkINet"
        Me.ChkINet.Size = New System.Drawing.Size(220, 20)
        Me.ChkINet.TabIndex = 37
        Me.ChkINet.Text = "Dostęp do internetowej kartoteki"
        Me.ChkINet.UseVisualStyleBackColor = True
        '
        'LblLogin
        '
        Me.LblLogin.AutoSize = True
        Me.LblLogin.Location = New System.Drawing.Point(8, 208)
        Me.LblLogin.Name = "LblLogin"
        Me.LblLogin.Size = New System.Drawing.Size(334, 16)
        Me.LblLogin.TabIndex = 36
        Me.LblLogin.Text = "Pełna nazwa i hasło użytkownika do strony www (login)"
        '
        'TxtLogin
        '
        Me.TxtLogin.Location = New System.Drawing.Point(11, 257)
        Me.TxtLogin.MaxLength = 50
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(339, 22)
        Me.TxtLogin.TabIndex = 35
        Me.TxtLogin.Tag = ""
        '
        'LblHaslo2
        '
        Me.LblHaslo2.AutoSize = True
        Me.LblHaslo2.Location = New System.Drawing.Point(367, 70)
        Me.LblHaslo2.Name = "LblHaslo2"
        Me.LblHaslo2.Size = New System.Drawing.Size(129, 16)
        Me.LblHaslo2.TabIndex = 34
        Me.LblHaslo2.Text = "Hasło (powtórzenie)"
        '
        'TxtINetPwd2
        '
        Me.TxtINetPwd2.Location = New System.Drawing.Point(370, 90)
        Me.TxtINetPwd2.MaxLength = 50
        Me.TxtINetPwd2.Name = "TxtINetPwd2"
        Me.TxtINetPwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtINetPwd2.Size = New System.Drawing.Size(132, 22)
        Me.TxtINetPwd2.TabIndex = 33
        Me.TxtINetPwd2.Tag = ""
        '
        'LblHaslo
        '
        Me.LblHaslo.AutoSize = True
        Me.LblHaslo.Location = New System.Drawing.Point(216, 70)
        Me.LblHaslo.Name = "LblHaslo"
        Me.LblHaslo.Size = New System.Drawing.Size(46, 16)
        Me.LblHaslo.TabIndex = 32
        Me.LblHaslo.Text = "Hasło"
        '
        'TxtINetPwd
        '
        Me.TxtINetPwd.Location = New System.Drawing.Point(218, 90)
        Me.TxtINetPwd.MaxLength = 50
        Me.TxtINetPwd.Name = "TxtINetPwd"
        Me.TxtINetPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtINetPwd.Size = New System.Drawing.Size(132, 22)
        Me.TxtINetPwd.TabIndex = 31
        Me.TxtINetPwd.Tag = ""
        '
        'LblINetUserName
        '
        Me.LblINetUserName.AutoSize = True
        Me.LblINetUserName.Location = New System.Drawing.Point(8, 70)
        Me.LblINetUserName.Name = "LblINetUserName"
        Me.LblINetUserName.Size = New System.Drawing.Size(160, 16)
        Me.LblINetUserName.TabIndex = 30
        Me.LblINetUserName.Text = "Unikalny kod użytkownika"
        '
        'TxtINetUserName
        '
        Me.TxtINetUserName.Enabled = False
        Me.TxtINetUserName.Location = New System.Drawing.Point(11, 90)
        Me.TxtINetUserName.MaxLength = 50
        Me.TxtINetUserName.Name = "TxtINetUserName"
        Me.TxtINetUserName.Size = New System.Drawing.Size(185, 22)
        Me.TxtINetUserName.TabIndex = 29
        Me.TxtINetUserName.Tag = ""
        '
        'TabPageBank
        '
        Me.TabPageBank.Controls.Add(Me.GroupBox1)
        Me.TabPageBank.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank.Name = "TabPageBank"
        Me.TabPageBank.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBank.Size = New System.Drawing.Size(549, 552)
        Me.TabPageBank.TabIndex = 4
        Me.TabPageBank.Text = "Bank kontrahenta"
        Me.TabPageBank.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CboBankNazwa)
        Me.GroupBox1.Controls.Add(Me.ChkBankSendInfo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtBankPoczta)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtBankUlica)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.LblRachunekBankowyWypl)
        Me.GroupBox1.Controls.Add(Me.TxtRachBankowyWypl)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(543, 546)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'CboBankNazwa
        '
        Me.CboBankNazwa.FormattingEnabled = True
        Me.CboBankNazwa.Location = New System.Drawing.Point(10, 113)
        Me.CboBankNazwa.Name = "CboBankNazwa"
        Me.CboBankNazwa.Size = New System.Drawing.Size(516, 24)
        Me.CboBankNazwa.TabIndex = 53
        '
        'ChkBankSendInfo
        '
        Me.ChkBankSendInfo.AutoSize = True
        Me.ChkBankSendInfo.Location = New System.Drawing.Point(10, 235)
        Me.ChkBankSendInfo.Name = "ChkBankSendInfo"
        Me.ChkBankSendInfo.Size = New System.Drawing.Size(437, 20)
        Me.ChkBankSendInfo.TabIndex = 52
        Me.ChkBankSendInfo.Text = "Uwzględniaj przy drukowaniu dokumentów obciążenia konta w banku"
        Me.ChkBankSendInfo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(278, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(225, 16)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Adres banku (kod pocztowy i poczta)"
        '
        'TxtBankPoczta
        '
        Me.TxtBankPoczta.Location = New System.Drawing.Point(278, 182)
        Me.TxtBankPoczta.MaxLength = 50
        Me.TxtBankPoczta.Name = "TxtBankPoczta"
        Me.TxtBankPoczta.Size = New System.Drawing.Size(248, 22)
        Me.TxtBankPoczta.TabIndex = 50
        Me.TxtBankPoczta.Tag = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Adres banku (ulica i numer)"
        '
        'TxtBankUlica
        '
        Me.TxtBankUlica.Location = New System.Drawing.Point(10, 182)
        Me.TxtBankUlica.MaxLength = 50
        Me.TxtBankUlica.Name = "TxtBankUlica"
        Me.TxtBankUlica.Size = New System.Drawing.Size(244, 22)
        Me.TxtBankUlica.TabIndex = 47
        Me.TxtBankUlica.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Nazwa banku"
        '
        'LblRachunekBankowyWypl
        '
        Me.LblRachunekBankowyWypl.AutoSize = True
        Me.LblRachunekBankowyWypl.Location = New System.Drawing.Point(6, 27)
        Me.LblRachunekBankowyWypl.Name = "LblRachunekBankowyWypl"
        Me.LblRachunekBankowyWypl.Size = New System.Drawing.Size(252, 16)
        Me.LblRachunekBankowyWypl.TabIndex = 44
        Me.LblRachunekBankowyWypl.Text = "Numer rachunku bankowego (dla wypłat)"
        '
        'TxtRachBankowyWypl
        '
        Me.TxtRachBankowyWypl.Location = New System.Drawing.Point(10, 47)
        Me.TxtRachBankowyWypl.MaxLength = 26
        Me.TxtRachBankowyWypl.Name = "TxtRachBankowyWypl"
        Me.TxtRachBankowyWypl.Size = New System.Drawing.Size(244, 22)
        Me.TxtRachBankowyWypl.TabIndex = 43
        Me.TxtRachBankowyWypl.Tag = ""
        '
        'TabPageDod
        '
        Me.TabPageDod.Controls.Add(Me.GBoxDod02)
        Me.TabPageDod.Controls.Add(Me.GBoxDod01)
        Me.TabPageDod.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDod.Name = "TabPageDod"
        Me.TabPageDod.Size = New System.Drawing.Size(549, 552)
        Me.TabPageDod.TabIndex = 3
        Me.TabPageDod.Text = "Inf. dodatkowe"
        Me.TabPageDod.UseVisualStyleBackColor = True
        '
        'GBoxDod02
        '
        Me.GBoxDod02.Controls.Add(Me.ChkEksportDokSprz)
        Me.GBoxDod02.Controls.Add(Me.Label14)
        Me.GBoxDod02.Controls.Add(Me.TxtInfoLokal)
        Me.GBoxDod02.Controls.Add(Me.TxtOpis)
        Me.GBoxDod02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDod02.Location = New System.Drawing.Point(0, 350)
        Me.GBoxDod02.Name = "GBoxDod02"
        Me.GBoxDod02.Size = New System.Drawing.Size(549, 202)
        Me.GBoxDod02.TabIndex = 1
        Me.GBoxDod02.TabStop = False
        Me.GBoxDod02.Text = "Informacje dodatkowe"
        '
        'ChkEksportDokSprz
        '
        Me.ChkEksportDokSprz.AutoSize = True
        Me.ChkEksportDokSprz.Location = New System.Drawing.Point(8, 165)
        Me.ChkEksportDokSprz.Name = "ChkEksportDokSprz"
        Me.ChkEksportDokSprz.Size = New System.Drawing.Size(426, 20)
        Me.ChkEksportDokSprz.TabIndex = 44
        Me.ChkEksportDokSprz.Text = "Uwzględniaj kontrahenta przy eksporcie dokumentów czynszowych"
        Me.ChkEksportDokSprz.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(203, 16)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Informacje dodatkowe dot. lokalu"
        '
        'TxtInfoLokal
        '
        Me.TxtInfoLokal.Location = New System.Drawing.Point(8, 123)
        Me.TxtInfoLokal.MaxLength = 200
        Me.TxtInfoLokal.Name = "TxtInfoLokal"
        Me.TxtInfoLokal.Size = New System.Drawing.Size(521, 22)
        Me.TxtInfoLokal.TabIndex = 33
        Me.TxtInfoLokal.Tag = ""
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(8, 21)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(521, 72)
        Me.TxtOpis.TabIndex = 32
        '
        'GBoxDod01
        '
        Me.GBoxDod01.Controls.Add(Me.Label18)
        Me.GBoxDod01.Controls.Add(Me.ListVAdresyEmail)
        Me.GBoxDod01.Controls.Add(Me.LblTelefonKomorkowySms)
        Me.GBoxDod01.Controls.Add(Me.TxtTelefonKomorkowySms)
        Me.GBoxDod01.Controls.Add(Me.ChkEmailSendOplaty)
        Me.GBoxDod01.Controls.Add(Me.LblEmail)
        Me.GBoxDod01.Controls.Add(Me.TxtEmail)
        Me.GBoxDod01.Controls.Add(Me.LblFax)
        Me.GBoxDod01.Controls.Add(Me.TxtFax)
        Me.GBoxDod01.Controls.Add(Me.LblTelefon)
        Me.GBoxDod01.Controls.Add(Me.TxtTelefon)
        Me.GBoxDod01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxDod01.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDod01.Name = "GBoxDod01"
        Me.GBoxDod01.Size = New System.Drawing.Size(549, 350)
        Me.GBoxDod01.TabIndex = 0
        Me.GBoxDod01.TabStop = False
        Me.GBoxDod01.Text = "Informacje kontaktowe"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 215)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(247, 16)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Dodatkowe adresy dla przesyłek e-mail"
        '
        'ListVAdresyEmail
        '
        Me.ListVAdresyEmail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAdresEmailEmail, Me.CHAdresEmailNazwa, Me.CHAdresEmailZgoda})
        Me.ListVAdresyEmail.ContextMenuStrip = Me.CtxMnuAdresyEmail
        Me.ListVAdresyEmail.HideSelection = False
        Me.ListVAdresyEmail.Location = New System.Drawing.Point(8, 237)
        Me.ListVAdresyEmail.Name = "ListVAdresyEmail"
        Me.ListVAdresyEmail.Size = New System.Drawing.Size(521, 92)
        Me.ListVAdresyEmail.SmallImageList = Me.ImgListVAdresyEmail
        Me.ListVAdresyEmail.TabIndex = 42
        Me.ListVAdresyEmail.UseCompatibleStateImageBehavior = False
        Me.ListVAdresyEmail.View = System.Windows.Forms.View.Details
        '
        'CHAdresEmailEmail
        '
        Me.CHAdresEmailEmail.Text = "E-mail"
        Me.CHAdresEmailEmail.Width = 210
        '
        'CHAdresEmailNazwa
        '
        Me.CHAdresEmailNazwa.Text = "Nazwa"
        Me.CHAdresEmailNazwa.Width = 210
        '
        'CHAdresEmailZgoda
        '
        Me.CHAdresEmailZgoda.Text = "Zgoda"
        Me.CHAdresEmailZgoda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CtxMnuAdresyEmail
        '
        Me.CtxMnuAdresyEmail.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuAdresyEmail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuAdresyEmailAdd, Me.CtxMnuAdresyEmailOpen, Me.CtxMnuAdresyEmailSep01, Me.CtxMnuAdresyEmailDelete})
        Me.CtxMnuAdresyEmail.Name = "CtxMnuAdresyEmail"
        Me.CtxMnuAdresyEmail.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuAdresyEmail.Size = New System.Drawing.Size(126, 88)
        '
        'CtxMnuAdresyEmailAdd
        '
        Me.CtxMnuAdresyEmailAdd.Image = My.Resources.Resources._New
        Me.CtxMnuAdresyEmailAdd.Name = "CtxMnuAdresyEmailAdd"
        Me.CtxMnuAdresyEmailAdd.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuAdresyEmailAdd.Tag = "ADDADRESEMAIL"
        Me.CtxMnuAdresyEmailAdd.Text = "Dodaj"
        '
        'CtxMnuAdresyEmailOpen
        '
        Me.CtxMnuAdresyEmailOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuAdresyEmailOpen.Name = "CtxMnuAdresyEmailOpen"
        Me.CtxMnuAdresyEmailOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuAdresyEmailOpen.Tag = "OPENADRESEMAIL"
        Me.CtxMnuAdresyEmailOpen.Text = "Edycja"
        '
        'CtxMnuAdresyEmailSep01
        '
        Me.CtxMnuAdresyEmailSep01.Name = "CtxMnuAdresyEmailSep01"
        Me.CtxMnuAdresyEmailSep01.Size = New System.Drawing.Size(122, 6)
        '
        'CtxMnuAdresyEmailDelete
        '
        Me.CtxMnuAdresyEmailDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuAdresyEmailDelete.Name = "CtxMnuAdresyEmailDelete"
        Me.CtxMnuAdresyEmailDelete.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuAdresyEmailDelete.Tag = "DELETEADRESEMAIL"
        Me.CtxMnuAdresyEmailDelete.Text = "Usuń"
        '
        'ImgListVAdresyEmail
        '
        Me.ImgListVAdresyEmail.ImageStream = CType(resources.GetObject("ImgListVAdresyEmail.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListVAdresyEmail.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListVAdresyEmail.Images.SetKeyName(0, "Face16.ico")
        '
        'LblTelefonKomorkowySms
        '
        Me.LblTelefonKomorkowySms.AutoSize = True
        Me.LblTelefonKomorkowySms.Location = New System.Drawing.Point(8, 81)
        Me.LblTelefonKomorkowySms.Name = "LblTelefonKomorkowySms"
        Me.LblTelefonKomorkowySms.Size = New System.Drawing.Size(405, 16)
        Me.LblTelefonKomorkowySms.TabIndex = 41
        Me.LblTelefonKomorkowySms.Text = "Telefony komórkowe do komunikacji SMS (oddzielone średnikiem)"
        '
        'TxtTelefonKomorkowySms
        '
        Me.TxtTelefonKomorkowySms.Location = New System.Drawing.Point(8, 102)
        Me.TxtTelefonKomorkowySms.MaxLength = 59
        Me.TxtTelefonKomorkowySms.Name = "TxtTelefonKomorkowySms"
        Me.TxtTelefonKomorkowySms.Size = New System.Drawing.Size(521, 22)
        Me.TxtTelefonKomorkowySms.TabIndex = 31
        Me.TxtTelefonKomorkowySms.Tag = ""
        '
        'ChkEmailSendOplaty
        '
        Me.ChkEmailSendOplaty.AutoSize = True
        Me.ChkEmailSendOplaty.Location = New System.Drawing.Point(8, 167)
        Me.ChkEmailSendOplaty.Name = "ChkEmailSendOplaty"
        Me.ChkEmailSendOplaty.Size = New System.Drawing.Size(206, 20)
        Me.ChkEmailSendOplaty.TabIndex = 30
        Me.ChkEmailSendOplaty.Text = "Wysyłaj opłaty pocztą e-mail"
        Me.ChkEmailSendOplaty.UseVisualStyleBackColor = True
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(278, 147)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(161, 16)
        Me.LblEmail.TabIndex = 32
        Me.LblEmail.Text = "Podstawowy adres e-mail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(281, 167)
        Me.TxtEmail.MaxLength = 50
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(248, 22)
        Me.TxtEmail.TabIndex = 29
        Me.TxtEmail.Tag = ""
        '
        'LblFax
        '
        Me.LblFax.AutoSize = True
        Me.LblFax.Location = New System.Drawing.Point(278, 21)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(29, 16)
        Me.LblFax.TabIndex = 30
        Me.LblFax.Text = "Fax"
        '
        'TxtFax
        '
        Me.TxtFax.Location = New System.Drawing.Point(281, 42)
        Me.TxtFax.MaxLength = 50
        Me.TxtFax.Name = "TxtFax"
        Me.TxtFax.Size = New System.Drawing.Size(248, 22)
        Me.TxtFax.TabIndex = 28
        Me.TxtFax.Tag = ""
        '
        'LblTelefon
        '
        Me.LblTelefon.AutoSize = True
        Me.LblTelefon.Location = New System.Drawing.Point(8, 21)
        Me.LblTelefon.Name = "LblTelefon"
        Me.LblTelefon.Size = New System.Drawing.Size(53, 16)
        Me.LblTelefon.TabIndex = 28
        Me.LblTelefon.Text = "Telefon"
        '
        'TxtTelefon
        '
        Me.TxtTelefon.Location = New System.Drawing.Point(8, 42)
        Me.TxtTelefon.MaxLength = 50
        Me.TxtTelefon.Name = "TxtTelefon"
        Me.TxtTelefon.Size = New System.Drawing.Size(246, 22)
        Me.TxtTelefon.TabIndex = 27
        Me.TxtTelefon.Tag = ""
        '
        'TabPageRachunki
        '
        Me.TabPageRachunki.Controls.Add(Me.PnlRachFill)
        Me.TabPageRachunki.Controls.Add(Me.PnlRachTop)
        Me.TabPageRachunki.Location = New System.Drawing.Point(4, 25)
        Me.TabPageRachunki.Name = "TabPageRachunki"
        Me.TabPageRachunki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageRachunki.Size = New System.Drawing.Size(549, 552)
        Me.TabPageRachunki.TabIndex = 1
        Me.TabPageRachunki.Text = "Rachunki dla wpłat"
        Me.TabPageRachunki.UseVisualStyleBackColor = True
        '
        'PnlRachFill
        '
        Me.PnlRachFill.Controls.Add(Me.ListVRach)
        Me.PnlRachFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlRachFill.Location = New System.Drawing.Point(3, 36)
        Me.PnlRachFill.Name = "PnlRachFill"
        Me.PnlRachFill.Size = New System.Drawing.Size(543, 513)
        Me.PnlRachFill.TabIndex = 1
        '
        'ListVRach
        '
        Me.ListVRach.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListVRach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVRach.FullRowSelect = True
        Me.ListVRach.HideSelection = False
        Me.ListVRach.Location = New System.Drawing.Point(0, 0)
        Me.ListVRach.MultiSelect = False
        Me.ListVRach.Name = "ListVRach"
        Me.ListVRach.Size = New System.Drawing.Size(543, 513)
        Me.ListVRach.SmallImageList = Me.ImgListV
        Me.ListVRach.TabIndex = 14
        Me.ListVRach.UseCompatibleStateImageBehavior = False
        Me.ListVRach.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa rachunku"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Nr rachunku"
        Me.ColumnHeader8.Width = 170
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rodzaj"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 50
        '
        'PnlRachTop
        '
        Me.PnlRachTop.Controls.Add(Me.TBarRach)
        Me.PnlRachTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlRachTop.Location = New System.Drawing.Point(3, 3)
        Me.PnlRachTop.Name = "PnlRachTop"
        Me.PnlRachTop.Size = New System.Drawing.Size(543, 33)
        Me.PnlRachTop.TabIndex = 0
        '
        'TBarRach
        '
        Me.TBarRach.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarRach.AutoSize = False
        Me.TBarRach.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarRachOpen, Me.TBarRachSep01, Me.TBarRachDelete, Me.TBarRachSep02, Me.TBarRachGen})
        Me.TBarRach.Divider = False
        Me.TBarRach.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarRach.DropDownArrows = True
        Me.TBarRach.ImageList = Me.ImgListTb
        Me.TBarRach.Location = New System.Drawing.Point(4, 3)
        Me.TBarRach.Name = "TBarRach"
        Me.TBarRach.ShowToolTips = True
        Me.TBarRach.Size = New System.Drawing.Size(166, 29)
        Me.TBarRach.TabIndex = 1
        '
        'TBarRachOpen
        '
        Me.TBarRachOpen.ImageIndex = 2
        Me.TBarRachOpen.Name = "TBarRachOpen"
        Me.TBarRachOpen.Tag = "OPENRACHUNEK"
        Me.TBarRachOpen.ToolTipText = "Edycja"
        '
        'TBarRachSep01
        '
        Me.TBarRachSep01.Name = "TBarRachSep01"
        Me.TBarRachSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarRachDelete
        '
        Me.TBarRachDelete.ImageIndex = 3
        Me.TBarRachDelete.Name = "TBarRachDelete"
        Me.TBarRachDelete.Tag = "DELETERACHUNEK"
        Me.TBarRachDelete.ToolTipText = "Usuń"
        '
        'TBarRachSep02
        '
        Me.TBarRachSep02.Name = "TBarRachSep02"
        Me.TBarRachSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarRachGen
        '
        Me.TBarRachGen.ImageIndex = 4
        Me.TBarRachGen.Name = "TBarRachGen"
        Me.TBarRachGen.Tag = "NEWRACHUNKIAUTO"
        Me.TBarRachGen.ToolTipText = "Generuj rachunki automatycznie"
        '
        'TabPageOgolne
        '
        Me.TabPageOgolne.Controls.Add(Me.CboPodmiot3Rola)
        Me.TabPageOgolne.Controls.Add(Me.Label20)
        Me.TabPageOgolne.Controls.Add(Me.CboPodmiot3RodzajIden)
        Me.TabPageOgolne.Controls.Add(Me.Label21)
        Me.TabPageOgolne.Controls.Add(Me.ChkGV)
        Me.TabPageOgolne.Controls.Add(Me.ChkJST)
        Me.TabPageOgolne.Controls.Add(Me.Label19)
        Me.TabPageOgolne.Controls.Add(Me.TxtIDWew)
        Me.TabPageOgolne.Controls.Add(Me.BtImportFromRegon)
        Me.TabPageOgolne.Controls.Add(Me.ChkPodmiotPowiazany)
        Me.TabPageOgolne.Controls.Add(Me.Label17)
        Me.TabPageOgolne.Controls.Add(Me.TxtKodTIN)
        Me.TabPageOgolne.Controls.Add(Me.TxtSort)
        Me.TabPageOgolne.Controls.Add(Me.Label16)
        Me.TabPageOgolne.Controls.Add(Me.Label15)
        Me.TabPageOgolne.Controls.Add(Me.TxtKodVatEu)
        Me.TabPageOgolne.Controls.Add(Me.CboRachunekBankowyZ)
        Me.TabPageOgolne.Controls.Add(Me.LblRachunekBankowyZ)
        Me.TabPageOgolne.Controls.Add(Me.ChkAktywny)
        Me.TabPageOgolne.Controls.Add(Me.LblNip)
        Me.TabPageOgolne.Controls.Add(Me.TxtNip)
        Me.TabPageOgolne.Controls.Add(Me.TxtPoczta)
        Me.TabPageOgolne.Controls.Add(Me.TxtUlica)
        Me.TabPageOgolne.Controls.Add(Me.TxtMiejscowosc)
        Me.TabPageOgolne.Controls.Add(Me.TxtNazwaSlownika)
        Me.TabPageOgolne.Controls.Add(Me.TxtNrWSlowniku)
        Me.TabPageOgolne.Controls.Add(Me.TxtNazwa)
        Me.TabPageOgolne.Controls.Add(Me.ChkVat)
        Me.TabPageOgolne.Controls.Add(Me.LblPoczta)
        Me.TabPageOgolne.Controls.Add(Me.LblUlica)
        Me.TabPageOgolne.Controls.Add(Me.LblMiejscowosc)
        Me.TabPageOgolne.Controls.Add(Me.CboKraj)
        Me.TabPageOgolne.Controls.Add(Me.LblKraj)
        Me.TabPageOgolne.Controls.Add(Me.LblNazwaSlownika)
        Me.TabPageOgolne.Controls.Add(Me.LblNrWSlowniku)
        Me.TabPageOgolne.Controls.Add(Me.LblNazwa)
        Me.TabPageOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabPageOgolne.Name = "TabPageOgolne"
        Me.TabPageOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOgolne.Size = New System.Drawing.Size(549, 552)
        Me.TabPageOgolne.TabIndex = 0
        Me.TabPageOgolne.Text = "Ogólne"
        Me.TabPageOgolne.UseVisualStyleBackColor = True
        '
        'CboPodmiot3Rola
        '
        Me.CboPodmiot3Rola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodmiot3Rola.Location = New System.Drawing.Point(22, 344)
        Me.CboPodmiot3Rola.Name = "CboPodmiot3Rola"
        Me.CboPodmiot3Rola.Size = New System.Drawing.Size(240, 24)
        Me.CboPodmiot3Rola.TabIndex = 73
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 323)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 16)
        Me.Label20.TabIndex = 74
        Me.Label20.Text = "Rola Podmiotu3"
        '
        'CboPodmiot3RodzajIden
        '
        Me.CboPodmiot3RodzajIden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodmiot3RodzajIden.Location = New System.Drawing.Point(281, 344)
        Me.CboPodmiot3RodzajIden.Name = "CboPodmiot3RodzajIden"
        Me.CboPodmiot3RodzajIden.Size = New System.Drawing.Size(248, 24)
        Me.CboPodmiot3RodzajIden.TabIndex = 71
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(278, 323)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(200, 16)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "Rodzaj identyfikatora Podmiotu3"
        '
        'ChkGV
        '
        Me.ChkGV.AutoSize = True
        Me.ChkGV.Location = New System.Drawing.Point(22, 508)
        Me.ChkGV.Name = "ChkGV"
        Me.ChkGV.Size = New System.Drawing.Size(82, 20)
        Me.ChkGV.TabIndex = 58
        Me.ChkGV.Text = "FA3 - GV"
        '
        'ChkJST
        '
        Me.ChkJST.AutoSize = True
        Me.ChkJST.Location = New System.Drawing.Point(22, 463)
        Me.ChkJST.Name = "ChkJST"
        Me.ChkJST.Size = New System.Drawing.Size(88, 20)
        Me.ChkJST.TabIndex = 57
        Me.ChkJST.Text = "FA3 - JST"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(22, 386)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "ID Wew Podmiotu3"
        '
        'TxtIDWew
        '
        Me.TxtIDWew.Location = New System.Drawing.Point(22, 406)
        Me.TxtIDWew.MaxLength = 20
        Me.TxtIDWew.Name = "TxtIDWew"
        Me.TxtIDWew.Size = New System.Drawing.Size(240, 22)
        Me.TxtIDWew.TabIndex = 55
        '
        'BtImportFromRegon
        '
        Me.BtImportFromRegon.Location = New System.Drawing.Point(281, 270)
        Me.BtImportFromRegon.Name = "BtImportFromRegon"
        Me.BtImportFromRegon.Size = New System.Drawing.Size(114, 27)
        Me.BtImportFromRegon.TabIndex = 54
        Me.BtImportFromRegon.Tag = "IMPORTFROMREGON"
        Me.BtImportFromRegon.Text = "Pobierz"
        Me.BtImportFromRegon.UseVisualStyleBackColor = True
        '
        'ChkPodmiotPowiazany
        '
        Me.ChkPodmiotPowiazany.AutoSize = True
        Me.ChkPodmiotPowiazany.Location = New System.Drawing.Point(281, 408)
        Me.ChkPodmiotPowiazany.Name = "ChkPodmiotPowiazany"
        Me.ChkPodmiotPowiazany.Size = New System.Drawing.Size(175, 20)
        Me.ChkPodmiotPowiazany.TabIndex = 53
        Me.ChkPodmiotPowiazany.Text = "Podmiot powiązany (TP)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(475, 252)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 16)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Kod TIN"
        '
        'TxtKodTIN
        '
        Me.TxtKodTIN.Location = New System.Drawing.Point(475, 272)
        Me.TxtKodTIN.MaxLength = 2
        Me.TxtKodTIN.Name = "TxtKodTIN"
        Me.TxtKodTIN.Size = New System.Drawing.Size(54, 22)
        Me.TxtKodTIN.TabIndex = 51
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(109, 33)
        Me.TxtSort.MaxLength = 6
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(81, 22)
        Me.TxtSort.TabIndex = 49
        Me.TxtSort.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(109, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 16)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "Kolejność"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(413, 252)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 16)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "Kod UE"
        '
        'TxtKodVatEu
        '
        Me.TxtKodVatEu.Location = New System.Drawing.Point(413, 272)
        Me.TxtKodVatEu.MaxLength = 2
        Me.TxtKodVatEu.Name = "TxtKodVatEu"
        Me.TxtKodVatEu.Size = New System.Drawing.Size(56, 22)
        Me.TxtKodVatEu.TabIndex = 36
        '
        'CboRachunekBankowyZ
        '
        Me.CboRachunekBankowyZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekBankowyZ.Location = New System.Drawing.Point(281, 508)
        Me.CboRachunekBankowyZ.Name = "CboRachunekBankowyZ"
        Me.CboRachunekBankowyZ.Size = New System.Drawing.Size(248, 24)
        Me.CboRachunekBankowyZ.TabIndex = 37
        '
        'LblRachunekBankowyZ
        '
        Me.LblRachunekBankowyZ.AutoSize = True
        Me.LblRachunekBankowyZ.Location = New System.Drawing.Point(281, 485)
        Me.LblRachunekBankowyZ.Name = "LblRachunekBankowyZ"
        Me.LblRachunekBankowyZ.Size = New System.Drawing.Size(198, 16)
        Me.LblRachunekBankowyZ.TabIndex = 46
        Me.LblRachunekBankowyZ.Text = "Podstawowy rachunek bankowy"
        '
        'ChkAktywny
        '
        Me.ChkAktywny.AutoSize = True
        Me.ChkAktywny.Location = New System.Drawing.Point(451, 35)
        Me.ChkAktywny.Name = "ChkAktywny"
        Me.ChkAktywny.Size = New System.Drawing.Size(78, 20)
        Me.ChkAktywny.TabIndex = 33
        Me.ChkAktywny.Text = "Aktywny"
        '
        'LblNip
        '
        Me.LblNip.AutoSize = True
        Me.LblNip.Location = New System.Drawing.Point(136, 252)
        Me.LblNip.Name = "LblNip"
        Me.LblNip.Size = New System.Drawing.Size(28, 16)
        Me.LblNip.TabIndex = 43
        Me.LblNip.Text = "Nip"
        '
        'TxtNip
        '
        Me.TxtNip.Location = New System.Drawing.Point(136, 272)
        Me.TxtNip.MaxLength = 20
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(126, 22)
        Me.TxtNip.TabIndex = 36
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(281, 216)
        Me.TxtPoczta.MaxLength = 100
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(248, 22)
        Me.TxtPoczta.TabIndex = 31
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(22, 216)
        Me.TxtUlica.MaxLength = 100
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(240, 22)
        Me.TxtUlica.TabIndex = 29
        '
        'TxtMiejscowosc
        '
        Me.TxtMiejscowosc.Location = New System.Drawing.Point(281, 156)
        Me.TxtMiejscowosc.MaxLength = 100
        Me.TxtMiejscowosc.Name = "TxtMiejscowosc"
        Me.TxtMiejscowosc.Size = New System.Drawing.Size(248, 22)
        Me.TxtMiejscowosc.TabIndex = 28
        '
        'TxtNazwaSlownika
        '
        Me.TxtNazwaSlownika.Enabled = False
        Me.TxtNazwaSlownika.Location = New System.Drawing.Point(196, 33)
        Me.TxtNazwaSlownika.Name = "TxtNazwaSlownika"
        Me.TxtNazwaSlownika.Size = New System.Drawing.Size(249, 22)
        Me.TxtNazwaSlownika.TabIndex = 23
        Me.TxtNazwaSlownika.TabStop = False
        '
        'TxtNrWSlowniku
        '
        Me.TxtNrWSlowniku.Enabled = False
        Me.TxtNrWSlowniku.Location = New System.Drawing.Point(22, 33)
        Me.TxtNrWSlowniku.Name = "TxtNrWSlowniku"
        Me.TxtNrWSlowniku.Size = New System.Drawing.Size(81, 22)
        Me.TxtNrWSlowniku.TabIndex = 22
        Me.TxtNrWSlowniku.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(22, 96)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(507, 22)
        Me.TxtNazwa.TabIndex = 25
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ChkVat
        '
        Me.ChkVat.AutoSize = True
        Me.ChkVat.Location = New System.Drawing.Point(22, 274)
        Me.ChkVat.Name = "ChkVat"
        Me.ChkVat.Size = New System.Drawing.Size(103, 20)
        Me.ChkVat.TabIndex = 34
        Me.ChkVat.Text = "Podatnik vat"
        '
        'LblPoczta
        '
        Me.LblPoczta.AutoSize = True
        Me.LblPoczta.Location = New System.Drawing.Point(281, 195)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(142, 16)
        Me.LblPoczta.TabIndex = 40
        Me.LblPoczta.Text = "Kod pocztowy i poczta "
        '
        'LblUlica
        '
        Me.LblUlica.AutoSize = True
        Me.LblUlica.Location = New System.Drawing.Point(22, 195)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(95, 16)
        Me.LblUlica.TabIndex = 39
        Me.LblUlica.Text = "Ulica i nr domu"
        '
        'LblMiejscowosc
        '
        Me.LblMiejscowosc.AutoSize = True
        Me.LblMiejscowosc.Location = New System.Drawing.Point(281, 135)
        Me.LblMiejscowosc.Name = "LblMiejscowosc"
        Me.LblMiejscowosc.Size = New System.Drawing.Size(85, 16)
        Me.LblMiejscowosc.TabIndex = 35
        Me.LblMiejscowosc.Text = "Miejscowość"
        '
        'CboKraj
        '
        Me.CboKraj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKraj.Location = New System.Drawing.Point(22, 156)
        Me.CboKraj.Name = "CboKraj"
        Me.CboKraj.Size = New System.Drawing.Size(240, 24)
        Me.CboKraj.TabIndex = 26
        '
        'LblKraj
        '
        Me.LblKraj.AutoSize = True
        Me.LblKraj.Location = New System.Drawing.Point(22, 135)
        Me.LblKraj.Name = "LblKraj"
        Me.LblKraj.Size = New System.Drawing.Size(30, 16)
        Me.LblKraj.TabIndex = 32
        Me.LblKraj.Text = "Kraj"
        '
        'LblNazwaSlownika
        '
        Me.LblNazwaSlownika.AutoSize = True
        Me.LblNazwaSlownika.Location = New System.Drawing.Point(196, 12)
        Me.LblNazwaSlownika.Name = "LblNazwaSlownika"
        Me.LblNazwaSlownika.Size = New System.Drawing.Size(56, 16)
        Me.LblNazwaSlownika.TabIndex = 30
        Me.LblNazwaSlownika.Text = "Słownik"
        '
        'LblNrWSlowniku
        '
        Me.LblNrWSlowniku.AutoSize = True
        Me.LblNrWSlowniku.Location = New System.Drawing.Point(22, 12)
        Me.LblNrWSlowniku.Name = "LblNrWSlowniku"
        Me.LblNrWSlowniku.Size = New System.Drawing.Size(47, 16)
        Me.LblNrWSlowniku.TabIndex = 27
        Me.LblNrWSlowniku.Text = "Numer"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(22, 75)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(148, 16)
        Me.LblNazwa.TabIndex = 24
        Me.LblNazwa.Text = "Nazwisko i imię (nazwa)"
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabPageOgolne)
        Me.Tab.Controls.Add(Me.TabPageRachunki)
        Me.Tab.Controls.Add(Me.TabPageDod)
        Me.Tab.Controls.Add(Me.TabPageBank)
        Me.Tab.Controls.Add(Me.TabPageINet)
        Me.Tab.Controls.Add(Me.TabPageCzl)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(557, 581)
        Me.Tab.TabIndex = 1
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'frmPozycjaSlownika
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(557, 618)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjaSlownika"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.TabPageCzl.ResumeLayout(False)
        Me.PnlCzl.ResumeLayout(False)
        Me.GBoxCzlonk.ResumeLayout(False)
        Me.GBoxCzlonk.PerformLayout()
        Me.TabPageINet.ResumeLayout(False)
        Me.GBoxINet01.ResumeLayout(False)
        Me.GBoxINet01.PerformLayout()
        Me.TabPageBank.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageDod.ResumeLayout(False)
        Me.GBoxDod02.ResumeLayout(False)
        Me.GBoxDod02.PerformLayout()
        Me.GBoxDod01.ResumeLayout(False)
        Me.GBoxDod01.PerformLayout()
        Me.CtxMnuAdresyEmail.ResumeLayout(False)
        Me.TabPageRachunki.ResumeLayout(False)
        Me.PnlRachFill.ResumeLayout(False)
        Me.PnlRachTop.ResumeLayout(False)
        Me.TabPageOgolne.ResumeLayout(False)
        Me.TabPageOgolne.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
