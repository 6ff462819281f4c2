<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaDokumentuSprzedazyKorekta
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaDokumentuSprzedazyKorekta))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtWartosc2 = New System.Windows.Forms.TextBox()
        Me.LblWartosc2 = New System.Windows.Forms.Label()
        Me.TxtCena2 = New System.Windows.Forms.TextBox()
        Me.LblCena2 = New System.Windows.Forms.Label()
        Me.TxtWartosc = New System.Windows.Forms.TextBox()
        Me.LblWartosc = New System.Windows.Forms.Label()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.TxtCena = New System.Windows.Forms.TextBox()
        Me.LblCena = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.LblIlosc = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(671, 214)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtWartosc2)
        Me.GBox.Controls.Add(Me.LblWartosc2)
        Me.GBox.Controls.Add(Me.TxtCena2)
        Me.GBox.Controls.Add(Me.LblCena2)
        Me.GBox.Controls.Add(Me.TxtWartosc)
        Me.GBox.Controls.Add(Me.LblWartosc)
        Me.GBox.Controls.Add(Me.CboStawkaVat)
        Me.GBox.Controls.Add(Me.LblStawkaVat)
        Me.GBox.Controls.Add(Me.TxtCena)
        Me.GBox.Controls.Add(Me.LblCena)
        Me.GBox.Controls.Add(Me.CboJm)
        Me.GBox.Controls.Add(Me.LblJm)
        Me.GBox.Controls.Add(Me.TxtIlosc)
        Me.GBox.Controls.Add(Me.LblIlosc)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(671, 214)
        Me.GBox.TabIndex = 5
        Me.GBox.TabStop = False
        '
        'TxtWartosc2
        '
        Me.TxtWartosc2.Enabled = False
        Me.TxtWartosc2.Location = New System.Drawing.Point(537, 167)
        Me.TxtWartosc2.MaxLength = 12
        Me.TxtWartosc2.Name = "TxtWartosc2"
        Me.TxtWartosc2.Size = New System.Drawing.Size(109, 22)
        Me.TxtWartosc2.TabIndex = 15
        Me.TxtWartosc2.Text = "0,00"
        Me.TxtWartosc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWartosc2
        '
        Me.LblWartosc2.Location = New System.Drawing.Point(537, 148)
        Me.LblWartosc2.Name = "LblWartosc2"
        Me.LblWartosc2.Size = New System.Drawing.Size(109, 19)
        Me.LblWartosc2.TabIndex = 14
        Me.LblWartosc2.Text = "Wartość"
        Me.LblWartosc2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCena2
        '
        Me.TxtCena2.Location = New System.Drawing.Point(274, 167)
        Me.TxtCena2.MaxLength = 12
        Me.TxtCena2.Name = "TxtCena2"
        Me.TxtCena2.Size = New System.Drawing.Size(109, 22)
        Me.TxtCena2.TabIndex = 13
        Me.TxtCena2.Text = "0,00"
        Me.TxtCena2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCena2
        '
        Me.LblCena2.Location = New System.Drawing.Point(274, 149)
        Me.LblCena2.Name = "LblCena2"
        Me.LblCena2.Size = New System.Drawing.Size(109, 18)
        Me.LblCena2.TabIndex = 12
        Me.LblCena2.Text = "Cena"
        Me.LblCena2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWartosc
        '
        Me.TxtWartosc.Enabled = False
        Me.TxtWartosc.Location = New System.Drawing.Point(537, 106)
        Me.TxtWartosc.MaxLength = 12
        Me.TxtWartosc.Name = "TxtWartosc"
        Me.TxtWartosc.Size = New System.Drawing.Size(109, 22)
        Me.TxtWartosc.TabIndex = 11
        Me.TxtWartosc.Text = "0,00"
        Me.TxtWartosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWartosc
        '
        Me.LblWartosc.Location = New System.Drawing.Point(537, 87)
        Me.LblWartosc.Name = "LblWartosc"
        Me.LblWartosc.Size = New System.Drawing.Size(109, 19)
        Me.LblWartosc.TabIndex = 10
        Me.LblWartosc.Text = "Wartość"
        Me.LblWartosc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(394, 106)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(120, 24)
        Me.CboStawkaVat.TabIndex = 9
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(394, 88)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(120, 18)
        Me.LblStawkaVat.TabIndex = 8
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'TxtCena
        '
        Me.TxtCena.Location = New System.Drawing.Point(274, 106)
        Me.TxtCena.MaxLength = 12
        Me.TxtCena.Name = "TxtCena"
        Me.TxtCena.Size = New System.Drawing.Size(109, 22)
        Me.TxtCena.TabIndex = 7
        Me.TxtCena.Text = "0,00"
        Me.TxtCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCena
        '
        Me.LblCena.Location = New System.Drawing.Point(274, 88)
        Me.LblCena.Name = "LblCena"
        Me.LblCena.Size = New System.Drawing.Size(109, 18)
        Me.LblCena.TabIndex = 6
        Me.LblCena.Text = "Cena"
        Me.LblCena.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(158, 106)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(101, 24)
        Me.CboJm.TabIndex = 5
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(158, 88)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(120, 18)
        Me.LblJm.TabIndex = 4
        Me.LblJm.Text = "J.m."
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(24, 106)
        Me.TxtIlosc.MaxLength = 12
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(120, 22)
        Me.TxtIlosc.TabIndex = 3
        Me.TxtIlosc.Tag = "DEFAULT"
        Me.TxtIlosc.Text = "0,0000"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIlosc
        '
        Me.LblIlosc.Location = New System.Drawing.Point(24, 88)
        Me.LblIlosc.Name = "LblIlosc"
        Me.LblIlosc.Size = New System.Drawing.Size(120, 18)
        Me.LblIlosc.TabIndex = 2
        Me.LblIlosc.Text = "Ilość"
        Me.LblIlosc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwa.Location = New System.Drawing.Point(24, 46)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(622, 23)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(24, 28)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(376, 18)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Towar"
        '
        'frmPozycjaDokumentuSprzedazyKorekta
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(671, 251)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjaDokumentuSprzedazyKorekta"
        Me.Text = "Pozycja dokumentu sprzedaży korekta"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtWartosc2 As System.Windows.Forms.TextBox
    Friend WithEvents LblWartosc2 As System.Windows.Forms.Label
    Friend WithEvents TxtCena2 As System.Windows.Forms.TextBox
    Friend WithEvents LblCena2 As System.Windows.Forms.Label
    Friend WithEvents TxtWartosc As System.Windows.Forms.TextBox
    Friend WithEvents LblWartosc As System.Windows.Forms.Label
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents TxtCena As System.Windows.Forms.TextBox
    Friend WithEvents LblCena As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents LblIlosc As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
End Class
