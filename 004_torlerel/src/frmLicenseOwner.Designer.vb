<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseOwner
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenseOwner))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtIloscEwidencji = New System.Windows.Forms.TextBox()
        Me.LblIloscEwidencji = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.LblNip = New System.Windows.Forms.Label()
        Me.BtCreateSignature = New System.Windows.Forms.Button()
        Me.TxtSygnatura = New System.Windows.Forms.TextBox()
        Me.LblSygnatura = New System.Windows.Forms.Label()
        Me.TxtHaslo02 = New System.Windows.Forms.TextBox()
        Me.LblHaslo02 = New System.Windows.Forms.Label()
        Me.TxtHaslo01 = New System.Windows.Forms.TextBox()
        Me.LblHaslo01 = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtTelefon = New System.Windows.Forms.TextBox()
        Me.LblTelefon = New System.Windows.Forms.Label()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtIloscStanowisk = New System.Windows.Forms.TextBox()
        Me.LblIloscStanowisk = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(643, 344)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtIloscStanowisk)
        Me.GBox.Controls.Add(Me.LblIloscStanowisk)
        Me.GBox.Controls.Add(Me.TxtIloscEwidencji)
        Me.GBox.Controls.Add(Me.LblIloscEwidencji)
        Me.GBox.Controls.Add(Me.TxtNip)
        Me.GBox.Controls.Add(Me.LblNip)
        Me.GBox.Controls.Add(Me.BtCreateSignature)
        Me.GBox.Controls.Add(Me.TxtSygnatura)
        Me.GBox.Controls.Add(Me.LblSygnatura)
        Me.GBox.Controls.Add(Me.TxtHaslo02)
        Me.GBox.Controls.Add(Me.LblHaslo02)
        Me.GBox.Controls.Add(Me.TxtHaslo01)
        Me.GBox.Controls.Add(Me.LblHaslo01)
        Me.GBox.Controls.Add(Me.TxtEmail)
        Me.GBox.Controls.Add(Me.LblEmail)
        Me.GBox.Controls.Add(Me.TxtTelefon)
        Me.GBox.Controls.Add(Me.LblTelefon)
        Me.GBox.Controls.Add(Me.TxtPoczta)
        Me.GBox.Controls.Add(Me.LblPoczta)
        Me.GBox.Controls.Add(Me.TxtUlica)
        Me.GBox.Controls.Add(Me.LblUlica)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(643, 344)
        Me.GBox.TabIndex = 50
        Me.GBox.TabStop = False
        '
        'TxtIloscEwidencji
        '
        Me.TxtIloscEwidencji.Location = New System.Drawing.Point(434, 148)
        Me.TxtIloscEwidencji.MaxLength = 3
        Me.TxtIloscEwidencji.Name = "TxtIloscEwidencji"
        Me.TxtIloscEwidencji.Size = New System.Drawing.Size(92, 22)
        Me.TxtIloscEwidencji.TabIndex = 6
        '
        'LblIloscEwidencji
        '
        Me.LblIloscEwidencji.Location = New System.Drawing.Point(434, 129)
        Me.LblIloscEwidencji.Name = "LblIloscEwidencji"
        Me.LblIloscEwidencji.Size = New System.Drawing.Size(92, 14)
        Me.LblIloscEwidencji.TabIndex = 25
        Me.LblIloscEwidencji.Text = "Ilość ewid."
        Me.LblIloscEwidencji.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNip
        '
        Me.TxtNip.Location = New System.Drawing.Point(14, 92)
        Me.TxtNip.MaxLength = 255
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(193, 22)
        Me.TxtNip.TabIndex = 1
        '
        'LblNip
        '
        Me.LblNip.Location = New System.Drawing.Point(14, 74)
        Me.LblNip.Name = "LblNip"
        Me.LblNip.Size = New System.Drawing.Size(173, 14)
        Me.LblNip.TabIndex = 23
        Me.LblNip.Text = "Nip"
        Me.LblNip.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtCreateSignature
        '
        Me.BtCreateSignature.Location = New System.Drawing.Point(598, 225)
        Me.BtCreateSignature.Name = "BtCreateSignature"
        Me.BtCreateSignature.Size = New System.Drawing.Size(28, 27)
        Me.BtCreateSignature.TabIndex = 22
        Me.BtCreateSignature.Tag = "CREATESIGNATURE"
        Me.BtCreateSignature.Text = "S"
        '
        'TxtSygnatura
        '
        Me.TxtSygnatura.Location = New System.Drawing.Point(12, 258)
        Me.TxtSygnatura.MaxLength = 6400
        Me.TxtSygnatura.Multiline = True
        Me.TxtSygnatura.Name = "TxtSygnatura"
        Me.TxtSygnatura.Size = New System.Drawing.Size(612, 60)
        Me.TxtSygnatura.TabIndex = 10
        '
        'LblSygnatura
        '
        Me.LblSygnatura.Location = New System.Drawing.Point(12, 240)
        Me.LblSygnatura.Name = "LblSygnatura"
        Me.LblSygnatura.Size = New System.Drawing.Size(173, 18)
        Me.LblSygnatura.TabIndex = 20
        Me.LblSygnatura.Text = "Sygnatura"
        Me.LblSygnatura.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtHaslo02
        '
        Me.TxtHaslo02.Location = New System.Drawing.Point(225, 203)
        Me.TxtHaslo02.MaxLength = 50
        Me.TxtHaslo02.Name = "TxtHaslo02"
        Me.TxtHaslo02.PasswordChar = "*"c
        Me.TxtHaslo02.Size = New System.Drawing.Size(193, 22)
        Me.TxtHaslo02.TabIndex = 9
        '
        'LblHaslo02
        '
        Me.LblHaslo02.Location = New System.Drawing.Point(225, 173)
        Me.LblHaslo02.Name = "LblHaslo02"
        Me.LblHaslo02.Size = New System.Drawing.Size(172, 25)
        Me.LblHaslo02.TabIndex = 18
        Me.LblHaslo02.Text = "Hasło - powtórzenie"
        Me.LblHaslo02.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtHaslo01
        '
        Me.TxtHaslo01.Location = New System.Drawing.Point(14, 203)
        Me.TxtHaslo01.MaxLength = 50
        Me.TxtHaslo01.Name = "TxtHaslo01"
        Me.TxtHaslo01.PasswordChar = "*"c
        Me.TxtHaslo01.Size = New System.Drawing.Size(193, 22)
        Me.TxtHaslo01.TabIndex = 8
        '
        'LblHaslo01
        '
        Me.LblHaslo01.Location = New System.Drawing.Point(14, 173)
        Me.LblHaslo01.Name = "LblHaslo01"
        Me.LblHaslo01.Size = New System.Drawing.Size(214, 25)
        Me.LblHaslo01.TabIndex = 16
        Me.LblHaslo01.Text = "Hasło administratora programu"
        Me.LblHaslo01.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(225, 148)
        Me.TxtEmail.MaxLength = 100
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(193, 22)
        Me.TxtEmail.TabIndex = 5
        '
        'LblEmail
        '
        Me.LblEmail.Location = New System.Drawing.Point(225, 129)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(172, 14)
        Me.LblEmail.TabIndex = 8
        Me.LblEmail.Text = "E-mail"
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtTelefon
        '
        Me.TxtTelefon.Location = New System.Drawing.Point(14, 148)
        Me.TxtTelefon.MaxLength = 100
        Me.TxtTelefon.Name = "TxtTelefon"
        Me.TxtTelefon.Size = New System.Drawing.Size(193, 22)
        Me.TxtTelefon.TabIndex = 4
        '
        'LblTelefon
        '
        Me.LblTelefon.Location = New System.Drawing.Point(14, 129)
        Me.LblTelefon.Name = "LblTelefon"
        Me.LblTelefon.Size = New System.Drawing.Size(173, 14)
        Me.LblTelefon.TabIndex = 6
        Me.LblTelefon.Text = "Telefon"
        Me.LblTelefon.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(434, 92)
        Me.TxtPoczta.MaxLength = 255
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(192, 22)
        Me.TxtPoczta.TabIndex = 3
        '
        'LblPoczta
        '
        Me.LblPoczta.Location = New System.Drawing.Point(434, 74)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(172, 14)
        Me.LblPoczta.TabIndex = 4
        Me.LblPoczta.Text = "Poczta i kod pocztowy"
        Me.LblPoczta.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(225, 92)
        Me.TxtUlica.MaxLength = 255
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(193, 22)
        Me.TxtUlica.TabIndex = 2
        '
        'LblUlica
        '
        Me.LblUlica.Location = New System.Drawing.Point(225, 74)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(172, 14)
        Me.LblUlica.TabIndex = 2
        Me.LblUlica.Text = "Ulica i nr lokalu"
        Me.LblUlica.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 37)
        Me.TxtNazwa.MaxLength = 255
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(612, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(173, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa "
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscStanowisk
        '
        Me.TxtIloscStanowisk.Location = New System.Drawing.Point(534, 148)
        Me.TxtIloscStanowisk.MaxLength = 3
        Me.TxtIloscStanowisk.Name = "TxtIloscStanowisk"
        Me.TxtIloscStanowisk.Size = New System.Drawing.Size(92, 22)
        Me.TxtIloscStanowisk.TabIndex = 7
        '
        'LblIloscStanowisk
        '
        Me.LblIloscStanowisk.Location = New System.Drawing.Point(534, 129)
        Me.LblIloscStanowisk.Name = "LblIloscStanowisk"
        Me.LblIloscStanowisk.Size = New System.Drawing.Size(92, 14)
        Me.LblIloscStanowisk.TabIndex = 27
        Me.LblIloscStanowisk.Text = "Ilość stanow."
        Me.LblIloscStanowisk.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmLicenseOwner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(643, 381)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLicenseOwner"
        Me.Text = "Licencjonowany użytkownik"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents LblUlica As System.Windows.Forms.Label
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend WithEvents TxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtHaslo01 As System.Windows.Forms.TextBox
    Friend WithEvents LblHaslo01 As System.Windows.Forms.Label
    Friend WithEvents TxtHaslo02 As System.Windows.Forms.TextBox
    Friend WithEvents LblHaslo02 As System.Windows.Forms.Label
    Friend WithEvents TxtSygnatura As System.Windows.Forms.TextBox
    Friend WithEvents LblSygnatura As System.Windows.Forms.Label
    Friend WithEvents BtCreateSignature As System.Windows.Forms.Button
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents LblNip As System.Windows.Forms.Label
    Friend WithEvents TxtIloscEwidencji As System.Windows.Forms.TextBox
    Friend WithEvents TxtIloscStanowisk As System.Windows.Forms.TextBox
    Friend WithEvents LblIloscStanowisk As System.Windows.Forms.Label
    Friend WithEvents LblIloscEwidencji As System.Windows.Forms.Label
End Class
