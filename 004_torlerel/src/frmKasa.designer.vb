<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmKasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKasa))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblRejestrKsiegowy = New System.Windows.Forms.Label()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.LblNrKonta = New System.Windows.Forms.Label()
        Me.TxtNrKonta = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblUser = New System.Windows.Forms.Label()
        Me.CboUser = New System.Windows.Forms.ComboBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(436, 291)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblRejestrKsiegowy)
        Me.GBox.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBox.Controls.Add(Me.LblNrKonta)
        Me.GBox.Controls.Add(Me.TxtNrKonta)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblUser)
        Me.GBox.Controls.Add(Me.CboUser)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(436, 291)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'LblRejestrKsiegowy
        '
        Me.LblRejestrKsiegowy.Location = New System.Drawing.Point(133, 127)
        Me.LblRejestrKsiegowy.Name = "LblRejestrKsiegowy"
        Me.LblRejestrKsiegowy.Size = New System.Drawing.Size(245, 23)
        Me.LblRejestrKsiegowy.TabIndex = 21
        Me.LblRejestrKsiegowy.Text = "Rejestr księgowy dla dokumentów"
        Me.LblRejestrKsiegowy.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(133, 153)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(285, 24)
        Me.CboRejestrDokumentow.TabIndex = 20
        '
        'LblNrKonta
        '
        Me.LblNrKonta.Location = New System.Drawing.Point(9, 127)
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(115, 23)
        Me.LblNrKonta.TabIndex = 19
        Me.LblNrKonta.Text = "Nr konta księg."
        Me.LblNrKonta.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(12, 153)
        Me.TxtNrKonta.MaxLength = 15
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(112, 22)
        Me.TxtNrKonta.TabIndex = 4
        Me.TxtNrKonta.Tag = "2"
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(9, 72)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(93, 21)
        Me.LblSort.TabIndex = 17
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(12, 95)
        Me.TxtSort.MaxLength = 4
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(112, 22)
        Me.TxtSort.TabIndex = 16
        Me.TxtSort.Tag = "2"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(9, 16)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(63, 21)
        Me.LblSymbol.TabIndex = 15
        Me.LblSymbol.Text = "Symbol"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(12, 40)
        Me.TxtSymbol.MaxLength = 4
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(112, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = "DEFAULT"
        '
        'LblUser
        '
        Me.LblUser.Location = New System.Drawing.Point(130, 69)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(108, 21)
        Me.LblUser.TabIndex = 13
        Me.LblUser.Text = "Pracownik"
        Me.LblUser.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboUser
        '
        Me.CboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboUser.Location = New System.Drawing.Point(133, 93)
        Me.CboUser.Name = "CboUser"
        Me.CboUser.Size = New System.Drawing.Size(285, 24)
        Me.CboUser.TabIndex = 3
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(12, 191)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(100, 20)
        Me.LblOpis.TabIndex = 10
        Me.LblOpis.Text = "Opis"
        Me.LblOpis.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(12, 214)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(406, 57)
        Me.TxtOpis.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(133, 15)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(87, 21)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(133, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(285, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = ""
        '
        'frmKasa
        '
        Me.ClientSize = New System.Drawing.Size(436, 328)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKasa"
        Me.Text = "Kasa"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblUser As System.Windows.Forms.Label
    Friend WithEvents CboUser As System.Windows.Forms.ComboBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents LblRejestrKsiegowy As System.Windows.Forms.Label
End Class
