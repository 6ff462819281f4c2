<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnikRozliczeniaWgSkl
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

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy ich modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladnikRozliczeniaWgSkl))
Me.GBox01 = New System.Windows.Forms.GroupBox()
Me.ChkObInfEnCieplna = New System.Windows.Forms.CheckBox()
Me.BtObInfEnCieplna = New System.Windows.Forms.Button()
Me.Label2 = New System.Windows.Forms.Label()
Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
Me.Label1 = New System.Windows.Forms.Label()
Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
Me.ChkInnaDataOdDo = New System.Windows.Forms.CheckBox()
Me.TxtStalaCena = New System.Windows.Forms.TextBox()
Me.ChkStalaCena = New System.Windows.Forms.CheckBox()
Me.RbOkrZalOkrLokalu = New System.Windows.Forms.RadioButton()
Me.RbOkrZalOkrRozliczenia = New System.Windows.Forms.RadioButton()
Me.TxtNazwaPozycji = New System.Windows.Forms.TextBox()
Me.LblNazwaPozycji = New System.Windows.Forms.Label()
Me.ChkLiczCene = New System.Windows.Forms.CheckBox()
Me.ChkZaliczki = New System.Windows.Forms.CheckBox()
Me.CboKluczKosztow = New System.Windows.Forms.ComboBox()
Me.LblKluczKosztow = New System.Windows.Forms.Label()
Me.LblWrNettoKosztow = New System.Windows.Forms.Label()
Me.TxtWrNettoKosztow = New System.Windows.Forms.TextBox()
Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
Me.LblStawkaVat = New System.Windows.Forms.Label()
Me.CboJm = New System.Windows.Forms.ComboBox()
Me.LblJm = New System.Windows.Forms.Label()
Me.TxtNazwaSkladnika = New System.Windows.Forms.Label()
Me.LblNazwaSkladnika = New System.Windows.Forms.Label()
Me.PanelFill.SuspendLayout
Me.GBox01.SuspendLayout
Me.SuspendLayout
'
'PanelFill
'
Me.PanelFill.Controls.Add(Me.GBox01)
Me.PanelFill.Size = New System.Drawing.Size(443, 632)
'
'GBox01
'
Me.GBox01.Controls.Add(Me.ChkObInfEnCieplna)
Me.GBox01.Controls.Add(Me.BtObInfEnCieplna)
Me.GBox01.Controls.Add(Me.Label2)
Me.GBox01.Controls.Add(Me.DtDataDo)
Me.GBox01.Controls.Add(Me.Label1)
Me.GBox01.Controls.Add(Me.DtDataOd)
Me.GBox01.Controls.Add(Me.ChkInnaDataOdDo)
Me.GBox01.Controls.Add(Me.TxtStalaCena)
Me.GBox01.Controls.Add(Me.ChkStalaCena)
Me.GBox01.Controls.Add(Me.RbOkrZalOkrLokalu)
Me.GBox01.Controls.Add(Me.RbOkrZalOkrRozliczenia)
Me.GBox01.Controls.Add(Me.TxtNazwaPozycji)
Me.GBox01.Controls.Add(Me.LblNazwaPozycji)
Me.GBox01.Controls.Add(Me.ChkLiczCene)
Me.GBox01.Controls.Add(Me.ChkZaliczki)
Me.GBox01.Controls.Add(Me.CboKluczKosztow)
Me.GBox01.Controls.Add(Me.LblKluczKosztow)
Me.GBox01.Controls.Add(Me.LblWrNettoKosztow)
Me.GBox01.Controls.Add(Me.TxtWrNettoKosztow)
Me.GBox01.Controls.Add(Me.CboStawkaVat)
Me.GBox01.Controls.Add(Me.LblStawkaVat)
Me.GBox01.Controls.Add(Me.CboJm)
Me.GBox01.Controls.Add(Me.LblJm)
Me.GBox01.Controls.Add(Me.TxtNazwaSkladnika)
Me.GBox01.Controls.Add(Me.LblNazwaSkladnika)
Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
Me.GBox01.Location = New System.Drawing.Point(0, 0)
Me.GBox01.Name = "GBox01"
Me.GBox01.Size = New System.Drawing.Size(443, 632)
Me.GBox01.TabIndex = 3
Me.GBox01.TabStop = false
'
'ChkObInfEnCieplna
'
Me.ChkObInfEnCieplna.AutoSize = true
Me.ChkObInfEnCieplna.Location = New System.Drawing.Point(19, 579)
Me.ChkObInfEnCieplna.Name = "ChkObInfEnCieplna"
Me.ChkObInfEnCieplna.Size = New System.Drawing.Size(265, 21)
Me.ChkObInfEnCieplna.TabIndex = 65
Me.ChkObInfEnCieplna.Text = "Obowiązek informacyjny (en. cieplna)"
Me.ChkObInfEnCieplna.UseVisualStyleBackColor = true
'
'BtObInfEnCieplna
'
Me.BtObInfEnCieplna.Location = New System.Drawing.Point(302, 571)
Me.BtObInfEnCieplna.Name = "BtObInfEnCieplna"
Me.BtObInfEnCieplna.Size = New System.Drawing.Size(120, 34)
Me.BtObInfEnCieplna.TabIndex = 64
Me.BtObInfEnCieplna.Text = "Parametry"
Me.BtObInfEnCieplna.UseVisualStyleBackColor = true
'
'Label2
'
Me.Label2.AutoSize = true
Me.Label2.Location = New System.Drawing.Point(266, 136)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(57, 17)
Me.Label2.TabIndex = 63
Me.Label2.Text = "Do dnia"
'
'DtDataDo
'
Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
Me.DtDataDo.Location = New System.Drawing.Point(269, 158)
Me.DtDataDo.Name = "DtDataDo"
Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
Me.DtDataDo.TabIndex = 62
'
'Label1
'
Me.Label1.AutoSize = true
Me.Label1.Location = New System.Drawing.Point(152, 137)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(58, 17)
Me.Label1.TabIndex = 61
Me.Label1.Text = "Od dnia"
'
'DtDataOd
'
Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
Me.DtDataOd.Location = New System.Drawing.Point(155, 159)
Me.DtDataOd.Name = "DtDataOd"
Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
Me.DtDataOd.TabIndex = 60
'
'ChkInnaDataOdDo
'
Me.ChkInnaDataOdDo.AutoSize = true
Me.ChkInnaDataOdDo.Location = New System.Drawing.Point(19, 160)
Me.ChkInnaDataOdDo.Name = "ChkInnaDataOdDo"
Me.ChkInnaDataOdDo.Size = New System.Drawing.Size(126, 21)
Me.ChkInnaDataOdDo.TabIndex = 59
Me.ChkInnaDataOdDo.Text = "Inny okres rozl."
Me.ChkInnaDataOdDo.UseVisualStyleBackColor = true
'
'TxtStalaCena
'
Me.TxtStalaCena.Location = New System.Drawing.Point(302, 401)
Me.TxtStalaCena.MaxLength = 12
Me.TxtStalaCena.Name = "TxtStalaCena"
Me.TxtStalaCena.Size = New System.Drawing.Size(120, 22)
Me.TxtStalaCena.TabIndex = 8
Me.TxtStalaCena.Tag = ""
Me.TxtStalaCena.Text = "0,00"
Me.TxtStalaCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'ChkStalaCena
'
Me.ChkStalaCena.AutoSize = true
Me.ChkStalaCena.Location = New System.Drawing.Point(19, 401)
Me.ChkStalaCena.Name = "ChkStalaCena"
Me.ChkStalaCena.Size = New System.Drawing.Size(277, 21)
Me.ChkStalaCena.TabIndex = 7
Me.ChkStalaCena.Text = "Cena stała. Ilość wylicz z podanej ceny:"
Me.ChkStalaCena.UseVisualStyleBackColor = true
'
'RbOkrZalOkrLokalu
'
Me.RbOkrZalOkrLokalu.AutoSize = true
Me.RbOkrZalOkrLokalu.Location = New System.Drawing.Point(37, 526)
Me.RbOkrZalOkrLokalu.Name = "RbOkrZalOkrLokalu"
Me.RbOkrZalOkrLokalu.Size = New System.Drawing.Size(177, 21)
Me.RbOkrZalOkrLokalu.TabIndex = 11
Me.RbOkrZalOkrLokalu.TabStop = true
Me.RbOkrZalOkrLokalu.Text = "z okresu płatnika lokalu"
Me.RbOkrZalOkrLokalu.UseVisualStyleBackColor = true
'
'RbOkrZalOkrRozliczenia
'
Me.RbOkrZalOkrRozliczenia.AutoSize = true
Me.RbOkrZalOkrRozliczenia.Location = New System.Drawing.Point(37, 487)
Me.RbOkrZalOkrRozliczenia.Name = "RbOkrZalOkrRozliczenia"
Me.RbOkrZalOkrRozliczenia.Size = New System.Drawing.Size(200, 21)
Me.RbOkrZalOkrRozliczenia.TabIndex = 10
Me.RbOkrZalOkrRozliczenia.TabStop = true
Me.RbOkrZalOkrRozliczenia.Text = "z całego okresu rozliczenia"
Me.RbOkrZalOkrRozliczenia.UseVisualStyleBackColor = true
'
'TxtNazwaPozycji
'
Me.TxtNazwaPozycji.Location = New System.Drawing.Point(19, 97)
Me.TxtNazwaPozycji.MaxLength = 20
Me.TxtNazwaPozycji.Name = "TxtNazwaPozycji"
Me.TxtNazwaPozycji.Size = New System.Drawing.Size(403, 22)
Me.TxtNazwaPozycji.TabIndex = 1
'
'LblNazwaPozycji
'
Me.LblNazwaPozycji.Location = New System.Drawing.Point(19, 75)
Me.LblNazwaPozycji.Name = "LblNazwaPozycji"
Me.LblNazwaPozycji.Size = New System.Drawing.Size(120, 19)
Me.LblNazwaPozycji.TabIndex = 55
Me.LblNazwaPozycji.Text = "Opis na wydruku"
'
'ChkLiczCene
'
Me.ChkLiczCene.AutoSize = true
Me.ChkLiczCene.Location = New System.Drawing.Point(19, 356)
Me.ChkLiczCene.Name = "ChkLiczCene"
Me.ChkLiczCene.Size = New System.Drawing.Size(198, 21)
Me.ChkLiczCene.TabIndex = 6
Me.ChkLiczCene.Text = "Wyliczaj cenę jednostkową"
Me.ChkLiczCene.UseVisualStyleBackColor = true
'
'ChkZaliczki
'
Me.ChkZaliczki.AutoSize = true
Me.ChkZaliczki.Location = New System.Drawing.Point(19, 447)
Me.ChkZaliczki.Name = "ChkZaliczki"
Me.ChkZaliczki.Size = New System.Drawing.Size(146, 21)
Me.ChkZaliczki.TabIndex = 9
Me.ChkZaliczki.Text = "Uwzględnij zaliczki"
Me.ChkZaliczki.UseVisualStyleBackColor = true
'
'CboKluczKosztow
'
Me.CboKluczKosztow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CboKluczKosztow.Location = New System.Drawing.Point(19, 290)
Me.CboKluczKosztow.Name = "CboKluczKosztow"
Me.CboKluczKosztow.Size = New System.Drawing.Size(403, 24)
Me.CboKluczKosztow.TabIndex = 5
'
'LblKluczKosztow
'
Me.LblKluczKosztow.AutoSize = true
Me.LblKluczKosztow.Location = New System.Drawing.Point(19, 269)
Me.LblKluczKosztow.Name = "LblKluczKosztow"
Me.LblKluczKosztow.Size = New System.Drawing.Size(169, 17)
Me.LblKluczKosztow.TabIndex = 53
Me.LblKluczKosztow.Text = "Klucz podziałowy kosztów"
'
'LblWrNettoKosztow
'
Me.LblWrNettoKosztow.AutoSize = true
Me.LblWrNettoKosztow.Location = New System.Drawing.Point(266, 205)
Me.LblWrNettoKosztow.Name = "LblWrNettoKosztow"
Me.LblWrNettoKosztow.Size = New System.Drawing.Size(114, 17)
Me.LblWrNettoKosztow.TabIndex = 51
Me.LblWrNettoKosztow.Text = "Wartość kosztów"
Me.LblWrNettoKosztow.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'TxtWrNettoKosztow
'
Me.TxtWrNettoKosztow.Location = New System.Drawing.Point(269, 226)
Me.TxtWrNettoKosztow.MaxLength = 12
Me.TxtWrNettoKosztow.Name = "TxtWrNettoKosztow"
Me.TxtWrNettoKosztow.Size = New System.Drawing.Size(103, 22)
Me.TxtWrNettoKosztow.TabIndex = 4
Me.TxtWrNettoKosztow.Tag = "DEFAULT"
Me.TxtWrNettoKosztow.Text = "0,00"
Me.TxtWrNettoKosztow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'CboStawkaVat
'
Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CboStawkaVat.Location = New System.Drawing.Point(155, 226)
Me.CboStawkaVat.Name = "CboStawkaVat"
Me.CboStawkaVat.Size = New System.Drawing.Size(103, 24)
Me.CboStawkaVat.TabIndex = 3
'
'LblStawkaVat
'
Me.LblStawkaVat.AutoSize = true
Me.LblStawkaVat.Location = New System.Drawing.Point(152, 205)
Me.LblStawkaVat.Name = "LblStawkaVat"
Me.LblStawkaVat.Size = New System.Drawing.Size(76, 17)
Me.LblStawkaVat.TabIndex = 28
Me.LblStawkaVat.Text = "Stawka vat"
'
'CboJm
'
Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CboJm.Location = New System.Drawing.Point(19, 226)
Me.CboJm.Name = "CboJm"
Me.CboJm.Size = New System.Drawing.Size(125, 24)
Me.CboJm.TabIndex = 2
Me.CboJm.Tag = ""
'
'LblJm
'
Me.LblJm.AutoSize = true
Me.LblJm.Location = New System.Drawing.Point(19, 205)
Me.LblJm.Name = "LblJm"
Me.LblJm.Size = New System.Drawing.Size(34, 17)
Me.LblJm.TabIndex = 24
Me.LblJm.Text = "J.m."
'
'TxtNazwaSkladnika
'
Me.TxtNazwaSkladnika.BackColor = System.Drawing.SystemColors.Window
Me.TxtNazwaSkladnika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.TxtNazwaSkladnika.Location = New System.Drawing.Point(19, 37)
Me.TxtNazwaSkladnika.Name = "TxtNazwaSkladnika"
Me.TxtNazwaSkladnika.Size = New System.Drawing.Size(403, 23)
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
'frmSkladnikRozliczeniaWgSkl
'
Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
Me.Buttons = "OK;CLOSE"
Me.ClientSize = New System.Drawing.Size(443, 669)
Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
Me.Name = "frmSkladnikRozliczeniaWgSkl"
Me.Text = "Parametry składnika do rozliczenia"
Me.PanelFill.ResumeLayout(false)
Me.GBox01.ResumeLayout(false)
Me.GBox01.PerformLayout
Me.ResumeLayout(false)

End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblWrNettoKosztow As System.Windows.Forms.Label
    Friend WithEvents TxtWrNettoKosztow As System.Windows.Forms.TextBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents CboKluczKosztow As System.Windows.Forms.ComboBox
    Friend WithEvents ChkZaliczki As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLiczCene As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNazwaPozycji As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwaPozycji As System.Windows.Forms.Label
    Friend WithEvents RbOkrZalOkrLokalu As System.Windows.Forms.RadioButton
    Friend WithEvents RbOkrZalOkrRozliczenia As System.Windows.Forms.RadioButton
    Friend WithEvents ChkStalaCena As System.Windows.Forms.CheckBox
    Friend WithEvents TxtStalaCena As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkInnaDataOdDo As System.Windows.Forms.CheckBox
    Friend WithEvents BtObInfEnCieplna As Button
    Friend WithEvents ChkObInfEnCieplna As CheckBox
    Friend WithEvents LblKluczKosztow As Label
End Class
