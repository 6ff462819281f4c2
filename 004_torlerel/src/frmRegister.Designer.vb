<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits torlerel.frmBaseItem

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

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblLicenseOwner As System.Windows.Forms.Label
    Friend WithEvents TxtLicenseOwner As System.Windows.Forms.TextBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIloscZasobow As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblEwidencje As System.Windows.Forms.Label
    Friend WithEvents BtRegister As System.Windows.Forms.Button
    Friend WithEvents TxtOpis As System.Windows.Forms.Label
    Friend WithEvents CHStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkDokZewn As System.Windows.Forms.CheckBox
    Friend WithEvents TxtIloscStanowisk As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtWersja As System.Windows.Forms.TextBox
    Friend WithEvents ChkSmtpClient As System.Windows.Forms.CheckBox
    Friend WithEvents ListVTerminalUsers As System.Windows.Forms.ListView
    Friend WithEvents CHTerminalUsersNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTerminalUsersStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblTerminalUsers As System.Windows.Forms.Label
    Friend WithEvents ChkSFKrs As System.Windows.Forms.CheckBox
    Friend WithEvents LblUlica As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblTerminalUsers = New System.Windows.Forms.Label()
        Me.ListVTerminalUsers = New System.Windows.Forms.ListView()
        Me.CHTerminalUsersNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHTerminalUsersStatus = New System.Windows.Forms.ColumnHeader()
        Me.ChkSmtpClient = New System.Windows.Forms.CheckBox()
        Me.TxtWersja = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkDokZewn = New System.Windows.Forms.CheckBox()
        Me.TxtIloscStanowisk = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.Label()
        Me.BtRegister = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblEwidencje = New System.Windows.Forms.Label()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHSymbol = New System.Windows.Forms.ColumnHeader()
        Me.CHIloscZasobow = New System.Windows.Forms.ColumnHeader()
        Me.CHStatus = New System.Windows.Forms.ColumnHeader()
        Me.TxtLicenseOwner = New System.Windows.Forms.TextBox()
        Me.LblLicenseOwner = New System.Windows.Forms.Label()
        Me.ChkSFKrs = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(686, 620)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkSFKrs)
        Me.GBox01.Controls.Add(Me.LblTerminalUsers)
        Me.GBox01.Controls.Add(Me.ListVTerminalUsers)
        Me.GBox01.Controls.Add(Me.ChkSmtpClient)
        Me.GBox01.Controls.Add(Me.TxtWersja)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.ChkDokZewn)
        Me.GBox01.Controls.Add(Me.TxtIloscStanowisk)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNip)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtPoczta)
        Me.GBox01.Controls.Add(Me.LblPoczta)
        Me.GBox01.Controls.Add(Me.TxtUlica)
        Me.GBox01.Controls.Add(Me.LblUlica)
        Me.GBox01.Controls.Add(Me.TxtOpis)
        Me.GBox01.Controls.Add(Me.BtRegister)
        Me.GBox01.Controls.Add(Me.LblEwidencje)
        Me.GBox01.Controls.Add(Me.ListV)
        Me.GBox01.Controls.Add(Me.TxtLicenseOwner)
        Me.GBox01.Controls.Add(Me.LblLicenseOwner)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(686, 620)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblTerminalUsers
        '
        Me.LblTerminalUsers.Location = New System.Drawing.Point(425, 236)
        Me.LblTerminalUsers.Name = "LblTerminalUsers"
        Me.LblTerminalUsers.Size = New System.Drawing.Size(245, 19)
        Me.LblTerminalUsers.TabIndex = 37
        Me.LblTerminalUsers.Text = "Użytkownicy terminalowi"
        '
        'ListVTerminalUsers
        '
        Me.ListVTerminalUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTerminalUsersNazwa, Me.CHTerminalUsersStatus})
        Me.ListVTerminalUsers.HideSelection = False
        Me.ListVTerminalUsers.Location = New System.Drawing.Point(428, 258)
        Me.ListVTerminalUsers.MultiSelect = False
        Me.ListVTerminalUsers.Name = "ListVTerminalUsers"
        Me.ListVTerminalUsers.Size = New System.Drawing.Size(243, 235)
        Me.ListVTerminalUsers.TabIndex = 36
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
        '
        'ChkSmtpClient
        '
        Me.ChkSmtpClient.AutoSize = True
        Me.ChkSmtpClient.Enabled = False
        Me.ChkSmtpClient.Location = New System.Drawing.Point(543, 150)
        Me.ChkSmtpClient.Name = "ChkSmtpClient"
        Me.ChkSmtpClient.Size = New System.Drawing.Size(107, 21)
        Me.ChkSmtpClient.TabIndex = 35
        Me.ChkSmtpClient.Text = "Klient SMTP"
        Me.ChkSmtpClient.UseVisualStyleBackColor = True
        '
        'TxtWersja
        '
        Me.TxtWersja.Enabled = False
        Me.TxtWersja.Location = New System.Drawing.Point(145, 149)
        Me.TxtWersja.Name = "TxtWersja"
        Me.TxtWersja.Size = New System.Drawing.Size(86, 22)
        Me.TxtWersja.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(142, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 19)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Wersja"
        '
        'ChkDokZewn
        '
        Me.ChkDokZewn.AutoSize = True
        Me.ChkDokZewn.Enabled = False
        Me.ChkDokZewn.Location = New System.Drawing.Point(341, 149)
        Me.ChkDokZewn.Name = "ChkDokZewn"
        Me.ChkDokZewn.Size = New System.Drawing.Size(177, 21)
        Me.ChkDokZewn.TabIndex = 32
        Me.ChkDokZewn.Text = "Dokumenty zewnętrzne"
        Me.ChkDokZewn.UseVisualStyleBackColor = True
        '
        'TxtIloscStanowisk
        '
        Me.TxtIloscStanowisk.Enabled = False
        Me.TxtIloscStanowisk.Location = New System.Drawing.Point(18, 149)
        Me.TxtIloscStanowisk.Name = "TxtIloscStanowisk"
        Me.TxtIloscStanowisk.Size = New System.Drawing.Size(112, 22)
        Me.TxtIloscStanowisk.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 19)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Ilość stanowisk"
        '
        'TxtNip
        '
        Me.TxtNip.Enabled = False
        Me.TxtNip.Location = New System.Drawing.Point(504, 42)
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(167, 22)
        Me.TxtNip.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(504, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 19)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Nip"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Enabled = False
        Me.TxtPoczta.Location = New System.Drawing.Point(341, 92)
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(330, 22)
        Me.TxtPoczta.TabIndex = 25
        '
        'LblPoczta
        '
        Me.LblPoczta.Location = New System.Drawing.Point(341, 74)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(120, 18)
        Me.LblPoczta.TabIndex = 24
        Me.LblPoczta.Text = "Poczta"
        '
        'TxtUlica
        '
        Me.TxtUlica.Enabled = False
        Me.TxtUlica.Location = New System.Drawing.Point(19, 92)
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(307, 22)
        Me.TxtUlica.TabIndex = 23
        '
        'LblUlica
        '
        Me.LblUlica.Location = New System.Drawing.Point(19, 74)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(120, 18)
        Me.LblUlica.TabIndex = 22
        Me.LblUlica.Text = "Ulica"
        '
        'TxtOpis
        '
        Me.TxtOpis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOpis.Location = New System.Drawing.Point(18, 506)
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(652, 101)
        Me.TxtOpis.TabIndex = 15
        '
        'BtRegister
        '
        Me.BtRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRegister.ImageIndex = 0
        Me.BtRegister.ImageList = Me.ImgListBt
        Me.BtRegister.Location = New System.Drawing.Point(18, 195)
        Me.BtRegister.Name = "BtRegister"
        Me.BtRegister.Size = New System.Drawing.Size(213, 27)
        Me.BtRegister.TabIndex = 10
        Me.BtRegister.Text = "Pobierz plik rejestracyjny"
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
        'LblEwidencje
        '
        Me.LblEwidencje.Location = New System.Drawing.Point(19, 239)
        Me.LblEwidencje.Name = "LblEwidencje"
        Me.LblEwidencje.Size = New System.Drawing.Size(120, 19)
        Me.LblEwidencje.TabIndex = 9
        Me.LblEwidencje.Text = "Ewidencje"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHIloscZasobow, Me.CHStatus})
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(19, 258)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(403, 235)
        Me.ListV.TabIndex = 8
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol ewidencji"
        Me.CHSymbol.Width = 150
        '
        'CHIloscZasobow
        '
        Me.CHIloscZasobow.Text = "Ilość zasobów"
        Me.CHIloscZasobow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIloscZasobow.Width = 100
        '
        'CHStatus
        '
        Me.CHStatus.Text = "Status"
        Me.CHStatus.Width = 100
        '
        'TxtLicenseOwner
        '
        Me.TxtLicenseOwner.Enabled = False
        Me.TxtLicenseOwner.Location = New System.Drawing.Point(19, 42)
        Me.TxtLicenseOwner.Name = "TxtLicenseOwner"
        Me.TxtLicenseOwner.Size = New System.Drawing.Size(467, 22)
        Me.TxtLicenseOwner.TabIndex = 1
        '
        'LblLicenseOwner
        '
        Me.LblLicenseOwner.Location = New System.Drawing.Point(19, 23)
        Me.LblLicenseOwner.Name = "LblLicenseOwner"
        Me.LblLicenseOwner.Size = New System.Drawing.Size(120, 19)
        Me.LblLicenseOwner.TabIndex = 0
        Me.LblLicenseOwner.Text = "Właściciel licencji"
        '
        'ChkSFKrs
        '
        Me.ChkSFKrs.AutoSize = True
        Me.ChkSFKrs.Enabled = False
        Me.ChkSFKrs.Location = New System.Drawing.Point(341, 199)
        Me.ChkSFKrs.Name = "ChkSFKrs"
        Me.ChkSFKrs.Size = New System.Drawing.Size(218, 21)
        Me.ChkSFKrs.TabIndex = 38
        Me.ChkSFKrs.Text = "Sprawozdania finansowe KRS"
        Me.ChkSFKrs.UseVisualStyleBackColor = True
        '
        'frmRegister
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(686, 657)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegister"
        Me.Text = "Rejestracja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
