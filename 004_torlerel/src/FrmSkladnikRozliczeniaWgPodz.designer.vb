<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnikRozliczeniaWgPodz
    Inherits frmBaseItem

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladnikRozliczeniaWgPodz))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.LblWrNettoKosztow = New System.Windows.Forms.Label()
        Me.TxtWrNettoKosztow = New System.Windows.Forms.TextBox()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.TxtNazwaSkladnika = New System.Windows.Forms.Label()
        Me.LblNazwaSkladnika = New System.Windows.Forms.Label()
        Me.GBoxBezMiernikow = New System.Windows.Forms.GroupBox()
        Me.RbIloscBezMiernikowWskaz = New System.Windows.Forms.RadioButton()
        Me.RbIloscBezMiernikowSr = New System.Windows.Forms.RadioButton()
        Me.LblJmBezMiernikow = New System.Windows.Forms.Label()
        Me.LblIloscBezMiernikow = New System.Windows.Forms.Label()
        Me.LblIloscBezMiernikowNa = New System.Windows.Forms.Label()
        Me.CboJmBezMiernikow = New System.Windows.Forms.ComboBox()
        Me.TxtIloscBezMiernikow = New System.Windows.Forms.TextBox()
        Me.ChkObInfEnCieplna = New System.Windows.Forms.CheckBox()
        Me.BtObInfEnCieplna = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxBezMiernikow.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxBezMiernikow)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(540, 435)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Controls.Add(Me.LblWrNettoKosztow)
        Me.GBox01.Controls.Add(Me.TxtWrNettoKosztow)
        Me.GBox01.Controls.Add(Me.CboStawkaVat)
        Me.GBox01.Controls.Add(Me.LblStawkaVat)
        Me.GBox01.Controls.Add(Me.CboJm)
        Me.GBox01.Controls.Add(Me.LblJm)
        Me.GBox01.Controls.Add(Me.TxtNazwaSkladnika)
        Me.GBox01.Controls.Add(Me.LblNazwaSkladnika)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(540, 216)
        Me.GBox01.TabIndex = 2
        Me.GBox01.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtDataDo.Location = New System.Drawing.Point(133, 104)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDo.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtDataOd.Location = New System.Drawing.Point(19, 105)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
        Me.DtDataOd.TabIndex = 60
        '
        'LblWrNettoKosztow
        '
        Me.LblWrNettoKosztow.Location = New System.Drawing.Point(403, 145)
        Me.LblWrNettoKosztow.Name = "LblWrNettoKosztow"
        Me.LblWrNettoKosztow.Size = New System.Drawing.Size(111, 19)
        Me.LblWrNettoKosztow.TabIndex = 51
        Me.LblWrNettoKosztow.Text = "Wartość kosztów"
        Me.LblWrNettoKosztow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrNettoKosztow
        '
        Me.TxtWrNettoKosztow.Location = New System.Drawing.Point(394, 164)
        Me.TxtWrNettoKosztow.MaxLength = 12
        Me.TxtWrNettoKosztow.Name = "TxtWrNettoKosztow"
        Me.TxtWrNettoKosztow.Size = New System.Drawing.Size(120, 22)
        Me.TxtWrNettoKosztow.TabIndex = 50
        Me.TxtWrNettoKosztow.Tag = "DEFAULT"
        Me.TxtWrNettoKosztow.Text = "0,00"
        Me.TxtWrNettoKosztow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(206, 164)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(120, 24)
        Me.CboStawkaVat.TabIndex = 2
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(206, 145)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(106, 19)
        Me.LblStawkaVat.TabIndex = 28
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(19, 164)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(125, 24)
        Me.CboJm.TabIndex = 1
        Me.CboJm.Tag = ""
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(19, 145)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(120, 19)
        Me.LblJm.TabIndex = 24
        Me.LblJm.Text = "J.m."
        '
        'TxtNazwaSkladnika
        '
        Me.TxtNazwaSkladnika.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaSkladnika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaSkladnika.Location = New System.Drawing.Point(19, 37)
        Me.TxtNazwaSkladnika.Name = "TxtNazwaSkladnika"
        Me.TxtNazwaSkladnika.Size = New System.Drawing.Size(495, 23)
        Me.TxtNazwaSkladnika.TabIndex = 0
        Me.TxtNazwaSkladnika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaSkladnika
        '
        Me.LblNazwaSkladnika.Location = New System.Drawing.Point(19, 18)
        Me.LblNazwaSkladnika.Name = "LblNazwaSkladnika"
        Me.LblNazwaSkladnika.Size = New System.Drawing.Size(120, 19)
        Me.LblNazwaSkladnika.TabIndex = 20
        Me.LblNazwaSkladnika.Text = "Składnik"
        '
        'GBoxBezMiernikow
        '
        Me.GBoxBezMiernikow.Controls.Add(Me.ChkObInfEnCieplna)
        Me.GBoxBezMiernikow.Controls.Add(Me.BtObInfEnCieplna)
        Me.GBoxBezMiernikow.Controls.Add(Me.RbIloscBezMiernikowWskaz)
        Me.GBoxBezMiernikow.Controls.Add(Me.RbIloscBezMiernikowSr)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblJmBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblIloscBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblIloscBezMiernikowNa)
        Me.GBoxBezMiernikow.Controls.Add(Me.CboJmBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.TxtIloscBezMiernikow)
        Me.GBoxBezMiernikow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBezMiernikow.Location = New System.Drawing.Point(0, 216)
        Me.GBoxBezMiernikow.Name = "GBoxBezMiernikow"
        Me.GBoxBezMiernikow.Size = New System.Drawing.Size(540, 219)
        Me.GBoxBezMiernikow.TabIndex = 3
        Me.GBoxBezMiernikow.TabStop = False
        Me.GBoxBezMiernikow.Text = "Wielkość zużycia dla lokali nieopomiarowanych"
        '
        'RbIloscBezMiernikowWskaz
        '
        Me.RbIloscBezMiernikowWskaz.Location = New System.Drawing.Point(19, 69)
        Me.RbIloscBezMiernikowWskaz.Name = "RbIloscBezMiernikowWskaz"
        Me.RbIloscBezMiernikowWskaz.Size = New System.Drawing.Size(101, 28)
        Me.RbIloscBezMiernikowWskaz.TabIndex = 5
        Me.RbIloscBezMiernikowWskaz.Text = "Wskazana"
        '
        'RbIloscBezMiernikowSr
        '
        Me.RbIloscBezMiernikowSr.Location = New System.Drawing.Point(19, 28)
        Me.RbIloscBezMiernikowSr.Name = "RbIloscBezMiernikowSr"
        Me.RbIloscBezMiernikowSr.Size = New System.Drawing.Size(91, 27)
        Me.RbIloscBezMiernikowSr.TabIndex = 4
        Me.RbIloscBezMiernikowSr.Text = "Średnia"
        '
        'LblJmBezMiernikow
        '
        Me.LblJmBezMiernikow.Location = New System.Drawing.Point(341, 55)
        Me.LblJmBezMiernikow.Name = "LblJmBezMiernikow"
        Me.LblJmBezMiernikow.Size = New System.Drawing.Size(173, 19)
        Me.LblJmBezMiernikow.TabIndex = 43
        Me.LblJmBezMiernikow.Text = "Przelicznik"
        '
        'LblIloscBezMiernikow
        '
        Me.LblIloscBezMiernikow.Location = New System.Drawing.Point(163, 55)
        Me.LblIloscBezMiernikow.Name = "LblIloscBezMiernikow"
        Me.LblIloscBezMiernikow.Size = New System.Drawing.Size(115, 19)
        Me.LblIloscBezMiernikow.TabIndex = 42
        Me.LblIloscBezMiernikow.Text = "Ilość"
        Me.LblIloscBezMiernikow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblIloscBezMiernikowNa
        '
        Me.LblIloscBezMiernikowNa.Location = New System.Drawing.Point(312, 78)
        Me.LblIloscBezMiernikowNa.Name = "LblIloscBezMiernikowNa"
        Me.LblIloscBezMiernikowNa.Size = New System.Drawing.Size(29, 19)
        Me.LblIloscBezMiernikowNa.TabIndex = 41
        Me.LblIloscBezMiernikowNa.Text = "na"
        '
        'CboJmBezMiernikow
        '
        Me.CboJmBezMiernikow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJmBezMiernikow.Location = New System.Drawing.Point(341, 74)
        Me.CboJmBezMiernikow.Name = "CboJmBezMiernikow"
        Me.CboJmBezMiernikow.Size = New System.Drawing.Size(177, 24)
        Me.CboJmBezMiernikow.TabIndex = 7
        '
        'TxtIloscBezMiernikow
        '
        Me.TxtIloscBezMiernikow.Location = New System.Drawing.Point(163, 74)
        Me.TxtIloscBezMiernikow.MaxLength = 12
        Me.TxtIloscBezMiernikow.Name = "TxtIloscBezMiernikow"
        Me.TxtIloscBezMiernikow.Size = New System.Drawing.Size(115, 22)
        Me.TxtIloscBezMiernikow.TabIndex = 6
        Me.TxtIloscBezMiernikow.Text = "0,00"
        Me.TxtIloscBezMiernikow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkObInfEnCieplna
        '
        Me.ChkObInfEnCieplna.AutoSize = True
        Me.ChkObInfEnCieplna.Location = New System.Drawing.Point(19, 143)
        Me.ChkObInfEnCieplna.Name = "ChkObInfEnCieplna"
        Me.ChkObInfEnCieplna.Size = New System.Drawing.Size(265, 21)
        Me.ChkObInfEnCieplna.TabIndex = 67
        Me.ChkObInfEnCieplna.Text = "Obowiązek informacyjny (en. cieplna)"
        Me.ChkObInfEnCieplna.UseVisualStyleBackColor = True
        '
        'BtObInfEnCieplna
        '
        Me.BtObInfEnCieplna.Location = New System.Drawing.Point(302, 135)
        Me.BtObInfEnCieplna.Name = "BtObInfEnCieplna"
        Me.BtObInfEnCieplna.Size = New System.Drawing.Size(120, 34)
        Me.BtObInfEnCieplna.TabIndex = 66
        Me.BtObInfEnCieplna.Text = "Parametry"
        Me.BtObInfEnCieplna.UseVisualStyleBackColor = True
        '
        'frmSkladnikRozliczeniaWgPodz
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(540, 472)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSkladnikRozliczeniaWgPodz"
        Me.Text = "Parametry składnika do rozliczenia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBoxBezMiernikow.ResumeLayout(False)
        Me.GBoxBezMiernikow.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents GBoxBezMiernikow As System.Windows.Forms.GroupBox
    Friend WithEvents RbIloscBezMiernikowWskaz As System.Windows.Forms.RadioButton
    Friend WithEvents RbIloscBezMiernikowSr As System.Windows.Forms.RadioButton
    Friend WithEvents LblJmBezMiernikow As System.Windows.Forms.Label
    Friend WithEvents LblIloscBezMiernikow As System.Windows.Forms.Label
    Friend WithEvents LblIloscBezMiernikowNa As System.Windows.Forms.Label
    Friend WithEvents CboJmBezMiernikow As System.Windows.Forms.ComboBox
    Friend WithEvents TxtIloscBezMiernikow As System.Windows.Forms.TextBox
    Friend WithEvents LblWrNettoKosztow As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkObInfEnCieplna As CheckBox
    Friend WithEvents BtObInfEnCieplna As Button
    Friend WithEvents TxtWrNettoKosztow As System.Windows.Forms.TextBox
End Class
