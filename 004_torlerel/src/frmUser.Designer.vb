<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtHaslo02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHaslo01 As System.Windows.Forms.TextBox
	Friend WithEvents TxtStanowisko As System.Windows.Forms.TextBox
	Friend WithEvents TxtNazwisko As System.Windows.Forms.TextBox
	Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
	Friend WithEvents BtRoles As System.Windows.Forms.Button
	Friend WithEvents LblHaslo02 As System.Windows.Forms.Label
	Friend WithEvents LblHaslo01 As System.Windows.Forms.Label
	Friend WithEvents LblStanowisko As System.Windows.Forms.Label
	Friend WithEvents LblNazwisko As System.Windows.Forms.Label
	Friend WithEvents LblNazwa As System.Windows.Forms.Label
	Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabSmtpCfg As System.Windows.Forms.TabPage
    Friend WithEvents GBoxSmtpCfg As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSmtpUserEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblSmtpUserEmail As System.Windows.Forms.Label
    Friend WithEvents TxtSmtpPort As System.Windows.Forms.TextBox
    Friend WithEvents LblSmtpPort As System.Windows.Forms.Label
    Friend WithEvents TxtSmtpHost As System.Windows.Forms.TextBox
    Friend WithEvents LblSmtpHost As System.Windows.Forms.Label
    Friend WithEvents TxtSmtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblSmtpPassword01 As System.Windows.Forms.Label
    Friend WithEvents TxtSmtpUserName As System.Windows.Forms.TextBox
    Friend WithEvents LblSmtpUserName As System.Windows.Forms.Label
    Friend WithEvents TxtSmtpBCCEmail As System.Windows.Forms.TextBox
    Friend WithEvents ChkSmtpAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSmtpAutoStopka As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkSsl As System.Windows.Forms.CheckBox
    Friend WithEvents TxtImie As TextBox
    Friend WithEvents LblImie As Label
    Friend WithEvents TxtStopka As System.Windows.Forms.TextBox
    Friend WithEvents TabKsef As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CboKsefLoginType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtKsefToken As TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUser))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtImie = New System.Windows.Forms.TextBox()
        Me.LblImie = New System.Windows.Forms.Label()
        Me.BtRoles = New System.Windows.Forms.Button()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtHaslo02 = New System.Windows.Forms.TextBox()
        Me.LblHaslo02 = New System.Windows.Forms.Label()
        Me.TxtHaslo01 = New System.Windows.Forms.TextBox()
        Me.LblHaslo01 = New System.Windows.Forms.Label()
        Me.TxtStanowisko = New System.Windows.Forms.TextBox()
        Me.LblStanowisko = New System.Windows.Forms.Label()
        Me.TxtNazwisko = New System.Windows.Forms.TextBox()
        Me.LblNazwisko = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabSmtpCfg = New System.Windows.Forms.TabPage()
        Me.GBoxSmtpCfg = New System.Windows.Forms.GroupBox()
        Me.TxtStopka = New System.Windows.Forms.TextBox()
        Me.ChkSsl = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkSmtpAutoStopka = New System.Windows.Forms.CheckBox()
        Me.TxtSmtpBCCEmail = New System.Windows.Forms.TextBox()
        Me.ChkSmtpAuthentication = New System.Windows.Forms.CheckBox()
        Me.TxtSmtpPort = New System.Windows.Forms.TextBox()
        Me.LblSmtpPort = New System.Windows.Forms.Label()
        Me.TxtSmtpHost = New System.Windows.Forms.TextBox()
        Me.LblSmtpHost = New System.Windows.Forms.Label()
        Me.TxtSmtpPassword = New System.Windows.Forms.TextBox()
        Me.LblSmtpPassword01 = New System.Windows.Forms.Label()
        Me.TxtSmtpUserName = New System.Windows.Forms.TextBox()
        Me.LblSmtpUserName = New System.Windows.Forms.Label()
        Me.TxtSmtpUserEmail = New System.Windows.Forms.TextBox()
        Me.LblSmtpUserEmail = New System.Windows.Forms.Label()
        Me.TabKsef = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKsefToken = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboKsefLoginType = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabSmtpCfg.SuspendLayout()
        Me.GBoxSmtpCfg.SuspendLayout()
        Me.TabKsef.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(482, 440)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtImie)
        Me.GBox.Controls.Add(Me.LblImie)
        Me.GBox.Controls.Add(Me.BtRoles)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtHaslo02)
        Me.GBox.Controls.Add(Me.LblHaslo02)
        Me.GBox.Controls.Add(Me.TxtHaslo01)
        Me.GBox.Controls.Add(Me.LblHaslo01)
        Me.GBox.Controls.Add(Me.TxtStanowisko)
        Me.GBox.Controls.Add(Me.LblStanowisko)
        Me.GBox.Controls.Add(Me.TxtNazwisko)
        Me.GBox.Controls.Add(Me.LblNazwisko)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(3, 3)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(468, 405)
        Me.GBox.TabIndex = 101
        Me.GBox.TabStop = False
        '
        'TxtImie
        '
        Me.TxtImie.Location = New System.Drawing.Point(239, 88)
        Me.TxtImie.MaxLength = 100
        Me.TxtImie.Name = "TxtImie"
        Me.TxtImie.Size = New System.Drawing.Size(207, 22)
        Me.TxtImie.TabIndex = 2
        '
        'LblImie
        '
        Me.LblImie.Location = New System.Drawing.Point(239, 60)
        Me.LblImie.Name = "LblImie"
        Me.LblImie.Size = New System.Drawing.Size(120, 23)
        Me.LblImie.TabIndex = 12
        Me.LblImie.Text = "Imię"
        Me.LblImie.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtRoles
        '
        Me.BtRoles.Location = New System.Drawing.Point(326, 295)
        Me.BtRoles.Name = "BtRoles"
        Me.BtRoles.Size = New System.Drawing.Size(120, 31)
        Me.BtRoles.TabIndex = 7
        Me.BtRoles.Text = "Uprawnienia"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(19, 247)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(427, 40)
        Me.TxtOpis.TabIndex = 6
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(19, 220)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(154, 22)
        Me.LblOpis.TabIndex = 9
        Me.LblOpis.Text = "Opis"
        Me.LblOpis.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtHaslo02
        '
        Me.TxtHaslo02.Location = New System.Drawing.Point(240, 193)
        Me.TxtHaslo02.MaxLength = 50
        Me.TxtHaslo02.Name = "TxtHaslo02"
        Me.TxtHaslo02.PasswordChar = "*"c
        Me.TxtHaslo02.Size = New System.Drawing.Size(206, 22)
        Me.TxtHaslo02.TabIndex = 5
        '
        'LblHaslo02
        '
        Me.LblHaslo02.Location = New System.Drawing.Point(240, 166)
        Me.LblHaslo02.Name = "LblHaslo02"
        Me.LblHaslo02.Size = New System.Drawing.Size(154, 22)
        Me.LblHaslo02.TabIndex = 7
        Me.LblHaslo02.Text = "Hasło (powt.)"
        Me.LblHaslo02.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtHaslo01
        '
        Me.TxtHaslo01.Location = New System.Drawing.Point(19, 193)
        Me.TxtHaslo01.MaxLength = 50
        Me.TxtHaslo01.Name = "TxtHaslo01"
        Me.TxtHaslo01.PasswordChar = "*"c
        Me.TxtHaslo01.Size = New System.Drawing.Size(207, 22)
        Me.TxtHaslo01.TabIndex = 4
        '
        'LblHaslo01
        '
        Me.LblHaslo01.Location = New System.Drawing.Point(19, 166)
        Me.LblHaslo01.Name = "LblHaslo01"
        Me.LblHaslo01.Size = New System.Drawing.Size(154, 22)
        Me.LblHaslo01.TabIndex = 5
        Me.LblHaslo01.Text = "Hasło"
        Me.LblHaslo01.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtStanowisko
        '
        Me.TxtStanowisko.Location = New System.Drawing.Point(19, 141)
        Me.TxtStanowisko.MaxLength = 50
        Me.TxtStanowisko.Name = "TxtStanowisko"
        Me.TxtStanowisko.Size = New System.Drawing.Size(206, 22)
        Me.TxtStanowisko.TabIndex = 3
        '
        'LblStanowisko
        '
        Me.LblStanowisko.Location = New System.Drawing.Point(19, 113)
        Me.LblStanowisko.Name = "LblStanowisko"
        Me.LblStanowisko.Size = New System.Drawing.Size(120, 23)
        Me.LblStanowisko.TabIndex = 3
        Me.LblStanowisko.Text = "Stanowisko"
        Me.LblStanowisko.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwisko
        '
        Me.TxtNazwisko.Location = New System.Drawing.Point(19, 88)
        Me.TxtNazwisko.MaxLength = 100
        Me.TxtNazwisko.Name = "TxtNazwisko"
        Me.TxtNazwisko.Size = New System.Drawing.Size(207, 22)
        Me.TxtNazwisko.TabIndex = 1
        '
        'LblNazwisko
        '
        Me.LblNazwisko.Location = New System.Drawing.Point(19, 60)
        Me.LblNazwisko.Name = "LblNazwisko"
        Me.LblNazwisko.Size = New System.Drawing.Size(120, 23)
        Me.LblNazwisko.TabIndex = 1
        Me.LblNazwisko.Text = "Nazwisko"
        Me.LblNazwisko.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 37)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(427, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(19, 9)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 23)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabSmtpCfg)
        Me.Tab.Controls.Add(Me.TabKsef)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(482, 440)
        Me.Tab.TabIndex = 102
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBox)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(474, 411)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabSmtpCfg
        '
        Me.TabSmtpCfg.Controls.Add(Me.GBoxSmtpCfg)
        Me.TabSmtpCfg.Location = New System.Drawing.Point(4, 25)
        Me.TabSmtpCfg.Name = "TabSmtpCfg"
        Me.TabSmtpCfg.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSmtpCfg.Size = New System.Drawing.Size(474, 411)
        Me.TabSmtpCfg.TabIndex = 1
        Me.TabSmtpCfg.Text = "Konfiguracja E-mail"
        Me.TabSmtpCfg.UseVisualStyleBackColor = True
        '
        'GBoxSmtpCfg
        '
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtStopka)
        Me.GBoxSmtpCfg.Controls.Add(Me.ChkSsl)
        Me.GBoxSmtpCfg.Controls.Add(Me.Label1)
        Me.GBoxSmtpCfg.Controls.Add(Me.ChkSmtpAutoStopka)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpBCCEmail)
        Me.GBoxSmtpCfg.Controls.Add(Me.ChkSmtpAuthentication)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpPort)
        Me.GBoxSmtpCfg.Controls.Add(Me.LblSmtpPort)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpHost)
        Me.GBoxSmtpCfg.Controls.Add(Me.LblSmtpHost)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpPassword)
        Me.GBoxSmtpCfg.Controls.Add(Me.LblSmtpPassword01)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpUserName)
        Me.GBoxSmtpCfg.Controls.Add(Me.LblSmtpUserName)
        Me.GBoxSmtpCfg.Controls.Add(Me.TxtSmtpUserEmail)
        Me.GBoxSmtpCfg.Controls.Add(Me.LblSmtpUserEmail)
        Me.GBoxSmtpCfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSmtpCfg.Location = New System.Drawing.Point(3, 3)
        Me.GBoxSmtpCfg.Name = "GBoxSmtpCfg"
        Me.GBoxSmtpCfg.Size = New System.Drawing.Size(468, 405)
        Me.GBoxSmtpCfg.TabIndex = 0
        Me.GBoxSmtpCfg.TabStop = False
        '
        'TxtStopka
        '
        Me.TxtStopka.AcceptsReturn = True
        Me.TxtStopka.Location = New System.Drawing.Point(18, 331)
        Me.TxtStopka.MaxLength = 500
        Me.TxtStopka.Multiline = True
        Me.TxtStopka.Name = "TxtStopka"
        Me.TxtStopka.Size = New System.Drawing.Size(429, 58)
        Me.TxtStopka.TabIndex = 19
        '
        'ChkSsl
        '
        Me.ChkSsl.AutoSize = True
        Me.ChkSsl.Location = New System.Drawing.Point(308, 198)
        Me.ChkSsl.Name = "ChkSsl"
        Me.ChkSsl.Size = New System.Drawing.Size(97, 20)
        Me.ChkSsl.TabIndex = 18
        Me.ChkSsl.Text = "Włącz SSL"
        Me.ChkSsl.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 238)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(332, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Każdą wiadomość prześlij dodatkowo na adres (UDW)"
        '
        'ChkSmtpAutoStopka
        '
        Me.ChkSmtpAutoStopka.AutoSize = True
        Me.ChkSmtpAutoStopka.Location = New System.Drawing.Point(18, 304)
        Me.ChkSmtpAutoStopka.Name = "ChkSmtpAutoStopka"
        Me.ChkSmtpAutoStopka.Size = New System.Drawing.Size(278, 20)
        Me.ChkSmtpAutoStopka.TabIndex = 16
        Me.ChkSmtpAutoStopka.Text = "Zastąp automatyczną stopkę następującą"
        Me.ChkSmtpAutoStopka.UseVisualStyleBackColor = True
        '
        'TxtSmtpBCCEmail
        '
        Me.TxtSmtpBCCEmail.Location = New System.Drawing.Point(18, 258)
        Me.TxtSmtpBCCEmail.MaxLength = 50
        Me.TxtSmtpBCCEmail.Name = "TxtSmtpBCCEmail"
        Me.TxtSmtpBCCEmail.Size = New System.Drawing.Size(429, 22)
        Me.TxtSmtpBCCEmail.TabIndex = 14
        '
        'ChkSmtpAuthentication
        '
        Me.ChkSmtpAuthentication.AutoSize = True
        Me.ChkSmtpAuthentication.Location = New System.Drawing.Point(18, 198)
        Me.ChkSmtpAuthentication.Name = "ChkSmtpAuthentication"
        Me.ChkSmtpAuthentication.Size = New System.Drawing.Size(222, 20)
        Me.ChkSmtpAuthentication.TabIndex = 12
        Me.ChkSmtpAuthentication.Text = "Serwer wymaga uwierzytelnienia"
        Me.ChkSmtpAuthentication.UseVisualStyleBackColor = True
        '
        'TxtSmtpPort
        '
        Me.TxtSmtpPort.Location = New System.Drawing.Point(308, 155)
        Me.TxtSmtpPort.MaxLength = 3
        Me.TxtSmtpPort.Name = "TxtSmtpPort"
        Me.TxtSmtpPort.Size = New System.Drawing.Size(139, 22)
        Me.TxtSmtpPort.TabIndex = 11
        '
        'LblSmtpPort
        '
        Me.LblSmtpPort.AutoSize = True
        Me.LblSmtpPort.Location = New System.Drawing.Point(305, 135)
        Me.LblSmtpPort.Name = "LblSmtpPort"
        Me.LblSmtpPort.Size = New System.Drawing.Size(80, 16)
        Me.LblSmtpPort.TabIndex = 10
        Me.LblSmtpPort.Text = "Port (SMTP)"
        '
        'TxtSmtpHost
        '
        Me.TxtSmtpHost.Location = New System.Drawing.Point(18, 155)
        Me.TxtSmtpHost.MaxLength = 50
        Me.TxtSmtpHost.Name = "TxtSmtpHost"
        Me.TxtSmtpHost.Size = New System.Drawing.Size(284, 22)
        Me.TxtSmtpHost.TabIndex = 9
        '
        'LblSmtpHost
        '
        Me.LblSmtpHost.AutoSize = True
        Me.LblSmtpHost.Location = New System.Drawing.Point(15, 135)
        Me.LblSmtpHost.Name = "LblSmtpHost"
        Me.LblSmtpHost.Size = New System.Drawing.Size(221, 16)
        Me.LblSmtpHost.TabIndex = 8
        Me.LblSmtpHost.Text = "Serwer poczty wychodzącej (SMTP)"
        '
        'TxtSmtpPassword
        '
        Me.TxtSmtpPassword.Location = New System.Drawing.Point(308, 95)
        Me.TxtSmtpPassword.MaxLength = 50
        Me.TxtSmtpPassword.Name = "TxtSmtpPassword"
        Me.TxtSmtpPassword.PasswordChar = "*"c
        Me.TxtSmtpPassword.Size = New System.Drawing.Size(139, 22)
        Me.TxtSmtpPassword.TabIndex = 5
        '
        'LblSmtpPassword01
        '
        Me.LblSmtpPassword01.AutoSize = True
        Me.LblSmtpPassword01.Location = New System.Drawing.Point(305, 75)
        Me.LblSmtpPassword01.Name = "LblSmtpPassword01"
        Me.LblSmtpPassword01.Size = New System.Drawing.Size(46, 16)
        Me.LblSmtpPassword01.TabIndex = 4
        Me.LblSmtpPassword01.Text = "Hasło"
        '
        'TxtSmtpUserName
        '
        Me.TxtSmtpUserName.Location = New System.Drawing.Point(18, 95)
        Me.TxtSmtpUserName.MaxLength = 50
        Me.TxtSmtpUserName.Name = "TxtSmtpUserName"
        Me.TxtSmtpUserName.Size = New System.Drawing.Size(284, 22)
        Me.TxtSmtpUserName.TabIndex = 3
        '
        'LblSmtpUserName
        '
        Me.LblSmtpUserName.AutoSize = True
        Me.LblSmtpUserName.Location = New System.Drawing.Point(15, 75)
        Me.LblSmtpUserName.Name = "LblSmtpUserName"
        Me.LblSmtpUserName.Size = New System.Drawing.Size(84, 16)
        Me.LblSmtpUserName.TabIndex = 2
        Me.LblSmtpUserName.Text = "Nazwa konta"
        '
        'TxtSmtpUserEmail
        '
        Me.TxtSmtpUserEmail.Location = New System.Drawing.Point(18, 38)
        Me.TxtSmtpUserEmail.MaxLength = 50
        Me.TxtSmtpUserEmail.Name = "TxtSmtpUserEmail"
        Me.TxtSmtpUserEmail.Size = New System.Drawing.Size(429, 22)
        Me.TxtSmtpUserEmail.TabIndex = 1
        '
        'LblSmtpUserEmail
        '
        Me.LblSmtpUserEmail.AutoSize = True
        Me.LblSmtpUserEmail.Location = New System.Drawing.Point(15, 18)
        Me.LblSmtpUserEmail.Name = "LblSmtpUserEmail"
        Me.LblSmtpUserEmail.Size = New System.Drawing.Size(84, 16)
        Me.LblSmtpUserEmail.TabIndex = 0
        Me.LblSmtpUserEmail.Text = "Adres E-mail"
        '
        'TabKsef
        '
        Me.TabKsef.Controls.Add(Me.GroupBox1)
        Me.TabKsef.Location = New System.Drawing.Point(4, 25)
        Me.TabKsef.Name = "TabKsef"
        Me.TabKsef.Size = New System.Drawing.Size(474, 411)
        Me.TabKsef.TabIndex = 2
        Me.TabKsef.Text = "Konfiguracja Ksef"
        Me.TabKsef.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtKsefToken)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CboKsefLoginType)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(474, 411)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Token"
        '
        'TxtKsefToken
        '
        Me.TxtKsefToken.Location = New System.Drawing.Point(11, 103)
        Me.TxtKsefToken.MaxLength = 250
        Me.TxtKsefToken.Name = "TxtKsefToken"
        Me.TxtKsefToken.Size = New System.Drawing.Size(455, 22)
        Me.TxtKsefToken.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Sposób autoryzacji"
        '
        'CboKsefLoginType
        '
        Me.CboKsefLoginType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKsefLoginType.Location = New System.Drawing.Point(6, 42)
        Me.CboKsefLoginType.Name = "CboKsefLoginType"
        Me.CboKsefLoginType.Size = New System.Drawing.Size(278, 24)
        Me.CboKsefLoginType.TabIndex = 3
        '
        'frmUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(482, 477)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUser"
        Me.Text = "Użytkownik programu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabSmtpCfg.ResumeLayout(False)
        Me.GBoxSmtpCfg.ResumeLayout(False)
        Me.GBoxSmtpCfg.PerformLayout()
        Me.TabKsef.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
