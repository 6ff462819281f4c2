<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPvRegister
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPvRegister))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtInfoIlosc = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChkSFKrs = New System.Windows.Forms.CheckBox()
        Me.LblTerminalUsers = New System.Windows.Forms.Label()
        Me.ListVTerminalUsers = New System.Windows.Forms.ListView()
        Me.CHTerminalUsersNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHTerminalUsersStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListVTerminalUsers = New torlerel.PVContextMenu()
        Me.CtxMnuListVTermUsersNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVTermUsersOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVTermUsersDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.ChkSmtpClient = New System.Windows.Forms.CheckBox()
        Me.CboWersja = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkDokZewn = New System.Windows.Forms.CheckBox()
        Me.TxtIloscStanowisk = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.BtSygnaturaLicenseOwner = New System.Windows.Forms.Button()
        Me.RbLoadFile = New System.Windows.Forms.RadioButton()
        Me.RbFile = New System.Windows.Forms.RadioButton()
        Me.BtRegister = New System.Windows.Forms.Button()
        Me.LblEwidencje = New System.Windows.Forms.Label()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHSymbol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHIloscZasobow = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListV = New torlerel.PVContextMenu()
        Me.CtxMnuListVNEW = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep02 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVMaxCount = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSymbolEwidencji = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVNewMulti = New torlerel.PVContextMenu.CMenuItem()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.TxtLicenseOwner = New System.Windows.Forms.TextBox()
        Me.LblLicenseOwner = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(877, 587)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        Me.ImgListBt.Images.SetKeyName(2, "")
        Me.ImgListBt.Images.SetKeyName(3, "")
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Button2)
        Me.GBox01.Controls.Add(Me.BtInfoIlosc)
        Me.GBox01.Controls.Add(Me.Button1)
        Me.GBox01.Controls.Add(Me.ChkSFKrs)
        Me.GBox01.Controls.Add(Me.LblTerminalUsers)
        Me.GBox01.Controls.Add(Me.ListVTerminalUsers)
        Me.GBox01.Controls.Add(Me.ChkSmtpClient)
        Me.GBox01.Controls.Add(Me.CboWersja)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.ChkDokZewn)
        Me.GBox01.Controls.Add(Me.TxtIloscStanowisk)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNip)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtPoczta)
        Me.GBox01.Controls.Add(Me.LblPoczta)
        Me.GBox01.Controls.Add(Me.BtSygnaturaLicenseOwner)
        Me.GBox01.Controls.Add(Me.RbLoadFile)
        Me.GBox01.Controls.Add(Me.RbFile)
        Me.GBox01.Controls.Add(Me.BtRegister)
        Me.GBox01.Controls.Add(Me.LblEwidencje)
        Me.GBox01.Controls.Add(Me.ListV)
        Me.GBox01.Controls.Add(Me.TxtUlica)
        Me.GBox01.Controls.Add(Me.LblUlica)
        Me.GBox01.Controls.Add(Me.TxtLicenseOwner)
        Me.GBox01.Controls.Add(Me.LblLicenseOwner)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(877, 587)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'BtInfoIlosc
        '
        Me.BtInfoIlosc.Location = New System.Drawing.Point(587, 510)
        Me.BtInfoIlosc.Name = "BtInfoIlosc"
        Me.BtInfoIlosc.Size = New System.Drawing.Size(97, 45)
        Me.BtInfoIlosc.TabIndex = 32
        Me.BtInfoIlosc.Tag = "INFOILOSC"
        Me.BtInfoIlosc.Text = "Info ilość"
        Me.BtInfoIlosc.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(758, 510)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 45)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Eksportuj"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChkSFKrs
        '
        Me.ChkSFKrs.AutoSize = True
        Me.ChkSFKrs.Location = New System.Drawing.Point(18, 393)
        Me.ChkSFKrs.Name = "ChkSFKrs"
        Me.ChkSFKrs.Size = New System.Drawing.Size(151, 21)
        Me.ChkSFKrs.TabIndex = 8
        Me.ChkSFKrs.Text = "Sprawozdania KRS"
        Me.ChkSFKrs.UseVisualStyleBackColor = True
        '
        'LblTerminalUsers
        '
        Me.LblTerminalUsers.Location = New System.Drawing.Point(584, 78)
        Me.LblTerminalUsers.Name = "LblTerminalUsers"
        Me.LblTerminalUsers.Size = New System.Drawing.Size(271, 19)
        Me.LblTerminalUsers.TabIndex = 30
        Me.LblTerminalUsers.Text = "Terminale"
        '
        'ListVTerminalUsers
        '
        Me.ListVTerminalUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTerminalUsersNazwa, Me.CHTerminalUsersStatus})
        Me.ListVTerminalUsers.ContextMenu = Me.CtxMnuListVTerminalUsers
        Me.ListVTerminalUsers.HideSelection = False
        Me.ListVTerminalUsers.Location = New System.Drawing.Point(589, 97)
        Me.ListVTerminalUsers.MultiSelect = False
        Me.ListVTerminalUsers.Name = "ListVTerminalUsers"
        Me.ListVTerminalUsers.Size = New System.Drawing.Size(266, 404)
        Me.ListVTerminalUsers.TabIndex = 29
        Me.ListVTerminalUsers.UseCompatibleStateImageBehavior = False
        Me.ListVTerminalUsers.View = System.Windows.Forms.View.Details
        '
        'CHTerminalUsersNazwa
        '
        Me.CHTerminalUsersNazwa.Text = "Nazwa"
        Me.CHTerminalUsersNazwa.Width = 150
        '
        'CHTerminalUsersStatus
        '
        Me.CHTerminalUsersStatus.Text = "Status"
        Me.CHTerminalUsersStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHTerminalUsersStatus.Width = 80
        '
        'CtxMnuListVTerminalUsers
        '
        Me.CtxMnuListVTerminalUsers.ImageList = Me.ImgListBt
        Me.CtxMnuListVTerminalUsers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVTermUsersNew, Me.CtxMnuListVTermUsersOpen, Me.CtxMnuListVTermUsersDelete})
        '
        'CtxMnuListVTermUsersNew
        '
        Me.CtxMnuListVTermUsersNew.Index = 0
        Me.CtxMnuListVTermUsersNew.Tag = "NEWTERMINALUSER"
        Me.CtxMnuListVTermUsersNew.Text = "Dodaj"
        '
        'CtxMnuListVTermUsersOpen
        '
        Me.CtxMnuListVTermUsersOpen.Index = 1
        Me.CtxMnuListVTermUsersOpen.Tag = "OPENTERMINALUSER"
        Me.CtxMnuListVTermUsersOpen.Text = "Edycja"
        '
        'CtxMnuListVTermUsersDelete
        '
        Me.CtxMnuListVTermUsersDelete.Index = 2
        Me.CtxMnuListVTermUsersDelete.Tag = "DELETETERMINALUSER"
        Me.CtxMnuListVTermUsersDelete.Text = "Usuń"
        '
        'ChkSmtpClient
        '
        Me.ChkSmtpClient.AutoSize = True
        Me.ChkSmtpClient.Location = New System.Drawing.Point(18, 350)
        Me.ChkSmtpClient.Name = "ChkSmtpClient"
        Me.ChkSmtpClient.Size = New System.Drawing.Size(107, 21)
        Me.ChkSmtpClient.TabIndex = 7
        Me.ChkSmtpClient.Text = "Klient SMTP"
        Me.ChkSmtpClient.UseVisualStyleBackColor = True
        '
        'CboWersja
        '
        Me.CboWersja.FormattingEnabled = True
        Me.CboWersja.Items.AddRange(New Object() {"12", "13"})
        Me.CboWersja.Location = New System.Drawing.Point(148, 260)
        Me.CboWersja.Name = "CboWersja"
        Me.CboWersja.Size = New System.Drawing.Size(78, 24)
        Me.CboWersja.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(145, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 19)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Wersja"
        '
        'ChkDokZewn
        '
        Me.ChkDokZewn.AutoSize = True
        Me.ChkDokZewn.Location = New System.Drawing.Point(19, 310)
        Me.ChkDokZewn.Name = "ChkDokZewn"
        Me.ChkDokZewn.Size = New System.Drawing.Size(177, 21)
        Me.ChkDokZewn.TabIndex = 6
        Me.ChkDokZewn.Text = "Dokumenty zewnętrzne"
        Me.ChkDokZewn.UseVisualStyleBackColor = True
        '
        'TxtIloscStanowisk
        '
        Me.TxtIloscStanowisk.Location = New System.Drawing.Point(19, 262)
        Me.TxtIloscStanowisk.Name = "TxtIloscStanowisk"
        Me.TxtIloscStanowisk.Size = New System.Drawing.Size(100, 22)
        Me.TxtIloscStanowisk.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 19)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Ilość stanowisk"
        '
        'TxtNip
        '
        Me.TxtNip.Location = New System.Drawing.Point(19, 204)
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(207, 22)
        Me.TxtNip.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 19)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Nip"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(19, 150)
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(207, 22)
        Me.TxtPoczta.TabIndex = 2
        '
        'LblPoczta
        '
        Me.LblPoczta.Location = New System.Drawing.Point(19, 131)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(120, 19)
        Me.LblPoczta.TabIndex = 20
        Me.LblPoczta.Text = "Poczta"
        '
        'BtSygnaturaLicenseOwner
        '
        Me.BtSygnaturaLicenseOwner.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSygnaturaLicenseOwner.ImageIndex = 0
        Me.BtSygnaturaLicenseOwner.ImageList = Me.ImgListBt
        Me.BtSygnaturaLicenseOwner.Location = New System.Drawing.Point(18, 439)
        Me.BtSygnaturaLicenseOwner.Name = "BtSygnaturaLicenseOwner"
        Me.BtSygnaturaLicenseOwner.Size = New System.Drawing.Size(154, 28)
        Me.BtSygnaturaLicenseOwner.TabIndex = 9
        Me.BtSygnaturaLicenseOwner.Text = "Generuj sygnatury"
        Me.BtSygnaturaLicenseOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RbLoadFile
        '
        Me.RbLoadFile.Location = New System.Drawing.Point(18, 473)
        Me.RbLoadFile.Name = "RbLoadFile"
        Me.RbLoadFile.Size = New System.Drawing.Size(221, 28)
        Me.RbLoadFile.TabIndex = 10
        Me.RbLoadFile.Text = "Pobierz plik rejestracyjny"
        '
        'RbFile
        '
        Me.RbFile.Location = New System.Drawing.Point(18, 507)
        Me.RbFile.Name = "RbFile"
        Me.RbFile.Size = New System.Drawing.Size(221, 27)
        Me.RbFile.TabIndex = 11
        Me.RbFile.Text = "Zapisz plik rejestracyjny na dysk"
        '
        'BtRegister
        '
        Me.BtRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRegister.ImageIndex = 0
        Me.BtRegister.ImageList = Me.ImgListBt
        Me.BtRegister.Location = New System.Drawing.Point(18, 540)
        Me.BtRegister.Name = "BtRegister"
        Me.BtRegister.Size = New System.Drawing.Size(101, 28)
        Me.BtRegister.TabIndex = 12
        Me.BtRegister.Text = "Zarejestruj"
        Me.BtRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEwidencje
        '
        Me.LblEwidencje.Location = New System.Drawing.Point(245, 78)
        Me.LblEwidencje.Name = "LblEwidencje"
        Me.LblEwidencje.Size = New System.Drawing.Size(120, 19)
        Me.LblEwidencje.TabIndex = 9
        Me.LblEwidencje.Text = "Ewidencje"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHIloscZasobow, Me.CHStatus})
        Me.ListV.ContextMenu = Me.CtxMnuListV
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(250, 97)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(315, 474)
        Me.ListV.TabIndex = 8
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol ewidencji"
        Me.CHSymbol.Width = 120
        '
        'CHIloscZasobow
        '
        Me.CHIloscZasobow.Text = "Ilość zasobów"
        Me.CHIloscZasobow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIloscZasobow.Width = 80
        '
        'CHStatus
        '
        Me.CHStatus.Text = "Status"
        Me.CHStatus.Width = 80
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNEW, Me.CtxMnuListVSep02, Me.CtxMnuListVMaxCount, Me.CtxMnuListVSymbolEwidencji, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVNewMulti})
        '
        'CtxMnuListVNEW
        '
        Me.CtxMnuListVNEW.Index = 0
        Me.CtxMnuListVNEW.Tag = "NEW"
        Me.CtxMnuListVNEW.Text = "Nowa ewidencja"
        '
        'CtxMnuListVSep02
        '
        Me.CtxMnuListVSep02.Index = 1
        Me.CtxMnuListVSep02.Tag = ""
        Me.CtxMnuListVSep02.Text = "-"
        '
        'CtxMnuListVMaxCount
        '
        Me.CtxMnuListVMaxCount.Index = 2
        Me.CtxMnuListVMaxCount.Tag = "MAXCOUNT"
        Me.CtxMnuListVMaxCount.Text = "Zmień ilość zasobów"
        '
        'CtxMnuListVSymbolEwidencji
        '
        Me.CtxMnuListVSymbolEwidencji.Index = 3
        Me.CtxMnuListVSymbolEwidencji.Tag = "SYMBOL"
        Me.CtxMnuListVSymbolEwidencji.Text = "Zmień symbol ewidencji"
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Index = 4
        Me.CtxMnuListVSep01.Tag = ""
        Me.CtxMnuListVSep01.Text = "-"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.Index = 5
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'CtxMnuListVNewMulti
        '
        Me.CtxMnuListVNewMulti.Index = 6
        Me.CtxMnuListVNewMulti.Tag = "NEWMULTI"
        Me.CtxMnuListVNewMulti.Text = "Utwórz wiele widencji"
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(19, 97)
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(207, 22)
        Me.TxtUlica.TabIndex = 1
        '
        'LblUlica
        '
        Me.LblUlica.Location = New System.Drawing.Point(19, 78)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(120, 19)
        Me.LblUlica.TabIndex = 2
        Me.LblUlica.Text = "Ulica"
        '
        'TxtLicenseOwner
        '
        Me.TxtLicenseOwner.Location = New System.Drawing.Point(19, 42)
        Me.TxtLicenseOwner.Name = "TxtLicenseOwner"
        Me.TxtLicenseOwner.Size = New System.Drawing.Size(836, 22)
        Me.TxtLicenseOwner.TabIndex = 0
        '
        'LblLicenseOwner
        '
        Me.LblLicenseOwner.Location = New System.Drawing.Point(19, 23)
        Me.LblLicenseOwner.Name = "LblLicenseOwner"
        Me.LblLicenseOwner.Size = New System.Drawing.Size(120, 19)
        Me.LblLicenseOwner.TabIndex = 0
        Me.LblLicenseOwner.Text = "Właściciel licencji"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(468, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 27)
        Me.Button2.TabIndex = 33
        Me.Button2.Tag = "SORT"
        Me.Button2.Text = "Sortuj"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmPvRegister
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(877, 624)
        Me.Name = "frmPvRegister"
        Me.Text = "Rejestracja PV"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents RbLoadFile As System.Windows.Forms.RadioButton
    Friend WithEvents RbFile As System.Windows.Forms.RadioButton
    Friend WithEvents BtRegister As System.Windows.Forms.Button
    Friend WithEvents LblEwidencje As System.Windows.Forms.Label
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents TxtLicenseOwner As System.Windows.Forms.TextBox
    Friend WithEvents LblLicenseOwner As System.Windows.Forms.Label
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIloscZasobow As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuListV As torlerel.PVContextMenu
    Friend CtxMnuListVMaxCount As PVContextMenu.CMenuItem
    Friend CtxMnuListVSymbolEwidencji As PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep02 As PVContextMenu.CMenuItem
    Friend CtxMnuListVNEW As PVContextMenu.CMenuItem
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents LblUlica As System.Windows.Forms.Label
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend CtxMnuListVNewMulti As PVContextMenu.CMenuItem
    Friend WithEvents ChkDokZewn As System.Windows.Forms.CheckBox
    Friend WithEvents TxtIloscStanowisk As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboWersja As System.Windows.Forms.ComboBox
    Friend WithEvents ChkSmtpClient As System.Windows.Forms.CheckBox
    Friend WithEvents LblTerminalUsers As System.Windows.Forms.Label
    Friend WithEvents ListVTerminalUsers As System.Windows.Forms.ListView
    Friend WithEvents CHTerminalUsersNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTerminalUsersStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuListVTerminalUsers As torlerel.PVContextMenu
    Friend CtxMnuListVTermUsersNew As PVContextMenu.CMenuItem
    Friend CtxMnuListVTermUsersOpen As PVContextMenu.CMenuItem
    Friend CtxMnuListVTermUsersDelete As PVContextMenu.CMenuItem
    Friend WithEvents ChkSFKrs As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtInfoIlosc As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BtSygnaturaLicenseOwner As System.Windows.Forms.Button

End Class
