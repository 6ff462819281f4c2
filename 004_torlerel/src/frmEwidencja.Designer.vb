<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEwidencja
    Inherits torlerel.frmBaseItem

    'Control overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEwidencja))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.BtCreateSignature = New System.Windows.Forms.Button()
        Me.LblOkresyKsiegowe = New System.Windows.Forms.Label()
        Me.CboTypEwidencji = New System.Windows.Forms.ComboBox()
        Me.LblTypEwidencji = New System.Windows.Forms.Label()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.RbEwidencjaAttach = New System.Windows.Forms.RadioButton()
        Me.RbEwidencjaNew = New System.Windows.Forms.RadioButton()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.CboDatabaseName = New System.Windows.Forms.ComboBox()
        Me.BtAttachOkres = New System.Windows.Forms.Button()
        Me.BtNewOkres = New System.Windows.Forms.Button()
        Me.ListVOkresy = New System.Windows.Forms.ListView()
        Me.CHListVOkresyRok = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuOkresy = New System.Windows.Forms.ContextMenu()
        Me.CtxMnuOkresyDelete = New System.Windows.Forms.MenuItem()
        Me.LblMiejscowosc = New System.Windows.Forms.Label()
        Me.TxtMiejscowosc = New System.Windows.Forms.TextBox()
        Me.LblNip = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.LblTelefon = New System.Windows.Forms.Label()
        Me.TxtTelefon = New System.Windows.Forms.TextBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.LblSygnatura = New System.Windows.Forms.Label()
        Me.TxtSygnatura = New System.Windows.Forms.TextBox()
        Me.LblMaxCount = New System.Windows.Forms.Label()
        Me.TxtMaxCount = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ChkINet = New System.Windows.Forms.CheckBox()
        Me.LblINetKod = New System.Windows.Forms.Label()
        Me.TxtINetKod = New System.Windows.Forms.TextBox()
        Me.TxtInetKodLicenseOwner = New System.Windows.Forms.Label()
        Me.LblINetInfo = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(734, 540)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TabControl1)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(734, 540)
        Me.GBox.TabIndex = 104
        Me.GBox.TabStop = False
        '
        'BtCreateSignature
        '
        Me.BtCreateSignature.Location = New System.Drawing.Point(194, 405)
        Me.BtCreateSignature.Name = "BtCreateSignature"
        Me.BtCreateSignature.Size = New System.Drawing.Size(33, 27)
        Me.BtCreateSignature.TabIndex = 48
        Me.BtCreateSignature.Tag = "CREATESIGNATURE"
        Me.BtCreateSignature.Text = "S"
        Me.BtCreateSignature.Visible = False
        '
        'LblOkresyKsiegowe
        '
        Me.LblOkresyKsiegowe.Location = New System.Drawing.Point(261, 266)
        Me.LblOkresyKsiegowe.Name = "LblOkresyKsiegowe"
        Me.LblOkresyKsiegowe.Size = New System.Drawing.Size(158, 19)
        Me.LblOkresyKsiegowe.TabIndex = 47
        Me.LblOkresyKsiegowe.Text = "Okresy księgowe"
        Me.LblOkresyKsiegowe.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypEwidencji
        '
        Me.CboTypEwidencji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypEwidencji.Location = New System.Drawing.Point(256, 215)
        Me.CboTypEwidencji.Name = "CboTypEwidencji"
        Me.CboTypEwidencji.Size = New System.Drawing.Size(451, 24)
        Me.CboTypEwidencji.TabIndex = 7
        '
        'LblTypEwidencji
        '
        Me.LblTypEwidencji.Location = New System.Drawing.Point(256, 196)
        Me.LblTypEwidencji.Name = "LblTypEwidencji"
        Me.LblTypEwidencji.Size = New System.Drawing.Size(298, 19)
        Me.LblTypEwidencji.TabIndex = 45
        Me.LblTypEwidencji.Text = "Rodzaj prowadzonej ewidencji"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(16, 266)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(159, 19)
        Me.LblSymbol.TabIndex = 44
        Me.LblSymbol.Text = "Symbol ewidencji"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'RbEwidencjaAttach
        '
        Me.RbEwidencjaAttach.Location = New System.Drawing.Point(16, 354)
        Me.RbEwidencjaAttach.Name = "RbEwidencjaAttach"
        Me.RbEwidencjaAttach.Size = New System.Drawing.Size(207, 23)
        Me.RbEwidencjaAttach.TabIndex = 43
        Me.RbEwidencjaAttach.Text = "Dołącz istniejącą ewidencję"
        '
        'RbEwidencjaNew
        '
        Me.RbEwidencjaNew.Location = New System.Drawing.Point(16, 354)
        Me.RbEwidencjaNew.Name = "RbEwidencjaNew"
        Me.RbEwidencjaNew.Size = New System.Drawing.Size(207, 23)
        Me.RbEwidencjaNew.TabIndex = 42
        Me.RbEwidencjaNew.Text = "Nowa ewidencja"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(16, 289)
        Me.TxtSymbol.MaxLength = 50
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(211, 22)
        Me.TxtSymbol.TabIndex = 7
        '
        'CboDatabaseName
        '
        Me.CboDatabaseName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDatabaseName.Location = New System.Drawing.Point(16, 377)
        Me.CboDatabaseName.Name = "CboDatabaseName"
        Me.CboDatabaseName.Size = New System.Drawing.Size(211, 24)
        Me.CboDatabaseName.TabIndex = 7
        '
        'BtAttachOkres
        '
        Me.BtAttachOkres.Location = New System.Drawing.Point(506, 377)
        Me.BtAttachOkres.Name = "BtAttachOkres"
        Me.BtAttachOkres.Size = New System.Drawing.Size(201, 27)
        Me.BtAttachOkres.TabIndex = 41
        Me.BtAttachOkres.Text = "Dołącz okres księgowy"
        '
        'BtNewOkres
        '
        Me.BtNewOkres.Location = New System.Drawing.Point(506, 289)
        Me.BtNewOkres.Name = "BtNewOkres"
        Me.BtNewOkres.Size = New System.Drawing.Size(201, 27)
        Me.BtNewOkres.TabIndex = 10
        Me.BtNewOkres.Text = "Utwórz nowy okres księgowy"
        '
        'ListVOkresy
        '
        Me.ListVOkresy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVOkresyRok})
        Me.ListVOkresy.ContextMenu = Me.CtxMnuOkresy
        Me.ListVOkresy.Location = New System.Drawing.Point(261, 289)
        Me.ListVOkresy.Name = "ListVOkresy"
        Me.ListVOkresy.Size = New System.Drawing.Size(235, 116)
        Me.ListVOkresy.TabIndex = 9
        Me.ListVOkresy.UseCompatibleStateImageBehavior = False
        Me.ListVOkresy.View = System.Windows.Forms.View.Details
        '
        'CHListVOkresyRok
        '
        Me.CHListVOkresyRok.Text = "Rok"
        Me.CHListVOkresyRok.Width = 100
        '
        'CtxMnuOkresy
        '
        Me.CtxMnuOkresy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuOkresyDelete})
        '
        'CtxMnuOkresyDelete
        '
        Me.CtxMnuOkresyDelete.Index = 0
        Me.CtxMnuOkresyDelete.Text = "Usuń okres księgowy"
        '
        'LblMiejscowosc
        '
        Me.LblMiejscowosc.Location = New System.Drawing.Point(256, 81)
        Me.LblMiejscowosc.Name = "LblMiejscowosc"
        Me.LblMiejscowosc.Size = New System.Drawing.Size(159, 18)
        Me.LblMiejscowosc.TabIndex = 40
        Me.LblMiejscowosc.Text = "Miejscowość"
        '
        'TxtMiejscowosc
        '
        Me.TxtMiejscowosc.Location = New System.Drawing.Point(256, 99)
        Me.TxtMiejscowosc.MaxLength = 128
        Me.TxtMiejscowosc.Name = "TxtMiejscowosc"
        Me.TxtMiejscowosc.Size = New System.Drawing.Size(211, 22)
        Me.TxtMiejscowosc.TabIndex = 2
        '
        'LblNip
        '
        Me.LblNip.Location = New System.Drawing.Point(16, 81)
        Me.LblNip.Name = "LblNip"
        Me.LblNip.Size = New System.Drawing.Size(159, 18)
        Me.LblNip.TabIndex = 38
        Me.LblNip.Text = "Nip"
        '
        'TxtNip
        '
        Me.TxtNip.Location = New System.Drawing.Point(16, 99)
        Me.TxtNip.MaxLength = 128
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(211, 22)
        Me.TxtNip.TabIndex = 1
        '
        'LblTelefon
        '
        Me.LblTelefon.Location = New System.Drawing.Point(256, 136)
        Me.LblTelefon.Name = "LblTelefon"
        Me.LblTelefon.Size = New System.Drawing.Size(159, 19)
        Me.LblTelefon.TabIndex = 33
        Me.LblTelefon.Text = "Telefon"
        '
        'TxtTelefon
        '
        Me.TxtTelefon.Location = New System.Drawing.Point(256, 155)
        Me.TxtTelefon.MaxLength = 128
        Me.TxtTelefon.Name = "TxtTelefon"
        Me.TxtTelefon.Size = New System.Drawing.Size(211, 22)
        Me.TxtTelefon.TabIndex = 5
        '
        'LblPoczta
        '
        Me.LblPoczta.Location = New System.Drawing.Point(16, 136)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(159, 19)
        Me.LblPoczta.TabIndex = 31
        Me.LblPoczta.Text = "Kod pocztowy i poczta"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(16, 155)
        Me.TxtPoczta.MaxLength = 128
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(211, 22)
        Me.TxtPoczta.TabIndex = 4
        '
        'LblUlica
        '
        Me.LblUlica.Location = New System.Drawing.Point(496, 81)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(159, 18)
        Me.LblUlica.TabIndex = 29
        Me.LblUlica.Text = "Ulica i nr lokalu"
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(496, 99)
        Me.TxtUlica.MaxLength = 128
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(211, 22)
        Me.TxtUlica.TabIndex = 3
        '
        'LblSygnatura
        '
        Me.LblSygnatura.Location = New System.Drawing.Point(16, 419)
        Me.LblSygnatura.Name = "LblSygnatura"
        Me.LblSygnatura.Size = New System.Drawing.Size(168, 18)
        Me.LblSygnatura.TabIndex = 27
        Me.LblSygnatura.Text = "Sygnatura"
        '
        'TxtSygnatura
        '
        Me.TxtSygnatura.Location = New System.Drawing.Point(16, 437)
        Me.TxtSygnatura.MaxLength = 6400
        Me.TxtSygnatura.Multiline = True
        Me.TxtSygnatura.Name = "TxtSygnatura"
        Me.TxtSygnatura.Size = New System.Drawing.Size(691, 53)
        Me.TxtSygnatura.TabIndex = 8
        '
        'LblMaxCount
        '
        Me.LblMaxCount.Location = New System.Drawing.Point(16, 196)
        Me.LblMaxCount.Name = "LblMaxCount"
        Me.LblMaxCount.Size = New System.Drawing.Size(211, 19)
        Me.LblMaxCount.TabIndex = 25
        Me.LblMaxCount.Text = "Maksymalna ilość zasobów"
        '
        'TxtMaxCount
        '
        Me.TxtMaxCount.Location = New System.Drawing.Point(16, 215)
        Me.TxtMaxCount.MaxLength = 128
        Me.TxtMaxCount.Name = "TxtMaxCount"
        Me.TxtMaxCount.Size = New System.Drawing.Size(211, 22)
        Me.TxtMaxCount.TabIndex = 6
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(16, 44)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(691, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(16, 25)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(187, 19)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa podmiotu (ewidencji)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(731, 536)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ListVOkresy)
        Me.TabPage1.Controls.Add(Me.TxtNip)
        Me.TabPage1.Controls.Add(Me.TxtSygnatura)
        Me.TabPage1.Controls.Add(Me.BtCreateSignature)
        Me.TabPage1.Controls.Add(Me.TxtNazwa)
        Me.TabPage1.Controls.Add(Me.BtAttachOkres)
        Me.TabPage1.Controls.Add(Me.LblNazwa)
        Me.TabPage1.Controls.Add(Me.TxtSymbol)
        Me.TabPage1.Controls.Add(Me.LblMiejscowosc)
        Me.TabPage1.Controls.Add(Me.LblSymbol)
        Me.TabPage1.Controls.Add(Me.TxtMiejscowosc)
        Me.TabPage1.Controls.Add(Me.LblSygnatura)
        Me.TabPage1.Controls.Add(Me.TxtMaxCount)
        Me.TabPage1.Controls.Add(Me.RbEwidencjaAttach)
        Me.TabPage1.Controls.Add(Me.LblNip)
        Me.TabPage1.Controls.Add(Me.RbEwidencjaNew)
        Me.TabPage1.Controls.Add(Me.CboTypEwidencji)
        Me.TabPage1.Controls.Add(Me.BtNewOkres)
        Me.TabPage1.Controls.Add(Me.LblTelefon)
        Me.TabPage1.Controls.Add(Me.LblOkresyKsiegowe)
        Me.TabPage1.Controls.Add(Me.LblMaxCount)
        Me.TabPage1.Controls.Add(Me.CboDatabaseName)
        Me.TabPage1.Controls.Add(Me.TxtTelefon)
        Me.TabPage1.Controls.Add(Me.LblTypEwidencji)
        Me.TabPage1.Controls.Add(Me.LblPoczta)
        Me.TabPage1.Controls.Add(Me.TxtUlica)
        Me.TabPage1.Controls.Add(Me.TxtPoczta)
        Me.TabPage1.Controls.Add(Me.LblUlica)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(723, 507)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ogólne"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LblINetInfo)
        Me.TabPage2.Controls.Add(Me.TxtInetKodLicenseOwner)
        Me.TabPage2.Controls.Add(Me.TxtINetKod)
        Me.TabPage2.Controls.Add(Me.LblINetKod)
        Me.TabPage2.Controls.Add(Me.ChkINet)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(723, 507)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Internetowa kartoteka lokatora"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ChkINet
        '
        Me.ChkINet.AutoSize = True
        Me.ChkINet.Location = New System.Drawing.Point(32, 42)
        Me.ChkINet.Name = "ChkINet"
        Me.ChkINet.Size = New System.Drawing.Size(622, 21)
        Me.ChkINet.TabIndex = 50
        Me.ChkINet.Text = "Udostępnij właścicielom lokali możliwość przeglądania wybranych informacji przez sieć Internet"
        Me.ChkINet.UseVisualStyleBackColor = True
        '
        'LblINetKod
        '
        Me.LblINetKod.AutoSize = True
        Me.LblINetKod.Location = New System.Drawing.Point(54, 81)
        Me.LblINetKod.Name = "LblINetKod"
        Me.LblINetKod.Size = New System.Drawing.Size(168, 17)
        Me.LblINetKod.TabIndex = 51
        Me.LblINetKod.Text = "Internetowy kod ewidencji"
        '
        'TxtINetKod
        '
        Me.TxtINetKod.Location = New System.Drawing.Point(103, 101)
        Me.TxtINetKod.MaxLength = 3
        Me.TxtINetKod.Name = "TxtINetKod"
        Me.TxtINetKod.Size = New System.Drawing.Size(119, 22)
        Me.TxtINetKod.TabIndex = 52
        '
        'TxtInetKodLicenseOwner
        '
        Me.TxtInetKodLicenseOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInetKodLicenseOwner.Location = New System.Drawing.Point(57, 101)
        Me.TxtInetKodLicenseOwner.Name = "TxtInetKodLicenseOwner"
        Me.TxtInetKodLicenseOwner.Size = New System.Drawing.Size(40, 22)
        Me.TxtInetKodLicenseOwner.TabIndex = 53
        Me.TxtInetKodLicenseOwner.Text = "000"
        '
        'LblINetInfo
        '
        Me.LblINetInfo.Location = New System.Drawing.Point(54, 168)
        Me.LblINetInfo.Name = "LblINetInfo"
        Me.LblINetInfo.Size = New System.Drawing.Size(600, 70)
        Me.LblINetInfo.TabIndex = 54
        Me.LblINetInfo.Text = "Internetowy kod ewidencji otrzymasz od producenta oprogramowania po zawarciu odrębnej umowy."
        '
        'frmEwidencja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(734, 577)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEwidencja"
        Me.Text = "Ewidencja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblMiejscowosc As System.Windows.Forms.Label
    Friend WithEvents TxtMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents LblNip As System.Windows.Forms.Label
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents LblUlica As System.Windows.Forms.Label
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents LblSygnatura As System.Windows.Forms.Label
    Friend WithEvents TxtSygnatura As System.Windows.Forms.TextBox
    Friend WithEvents LblMaxCount As System.Windows.Forms.Label
    Friend WithEvents TxtMaxCount As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents ListVOkresy As System.Windows.Forms.ListView
    Friend WithEvents CHListVOkresyRok As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtNewOkres As System.Windows.Forms.Button
    Friend WithEvents BtAttachOkres As System.Windows.Forms.Button
    Friend WithEvents CboDatabaseName As System.Windows.Forms.ComboBox
    Friend WithEvents RbEwidencjaNew As System.Windows.Forms.RadioButton
    Friend WithEvents RbEwidencjaAttach As System.Windows.Forms.RadioButton
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents LblTypEwidencji As System.Windows.Forms.Label
    Friend WithEvents CboTypEwidencji As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresyKsiegowe As System.Windows.Forms.Label
    Friend WithEvents BtCreateSignature As System.Windows.Forms.Button
    Friend WithEvents CtxMnuOkresy As System.Windows.Forms.ContextMenu
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ChkINet As System.Windows.Forms.CheckBox
    Friend WithEvents TxtINetKod As System.Windows.Forms.TextBox
    Friend WithEvents LblINetKod As System.Windows.Forms.Label
    Friend WithEvents TxtInetKodLicenseOwner As System.Windows.Forms.Label
    Friend WithEvents LblINetInfo As System.Windows.Forms.Label
    Friend WithEvents CtxMnuOkresyDelete As System.Windows.Forms.MenuItem

End Class
