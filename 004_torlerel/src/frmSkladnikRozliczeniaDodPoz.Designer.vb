<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnikRozliczeniaDodPoz
    Inherits torlerel.frmBaseItem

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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.TxtNazwaSkladnika = New System.Windows.Forms.Label()
        Me.LblNazwaSkladnika = New System.Windows.Forms.Label()
        Me.TxtCena = New System.Windows.Forms.TextBox()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.GBoxIlosc = New System.Windows.Forms.GroupBox()
        Me.RbIloscJm = New System.Windows.Forms.RadioButton()
        Me.RbIloscWskazana = New System.Windows.Forms.RadioButton()
        Me.GBoxCena = New System.Windows.Forms.GroupBox()
        Me.RbCenaTypMiernika = New System.Windows.Forms.RadioButton()
        Me.RbCenaWskazana = New System.Windows.Forms.RadioButton()
        Me.GBoxZaliczki = New System.Windows.Forms.GroupBox()
        Me.RbOkrZalOkrLokalu = New System.Windows.Forms.RadioButton()
        Me.RbOkrZalOkrRozliczenia = New System.Windows.Forms.RadioButton()
        Me.ChkZaliczki = New System.Windows.Forms.CheckBox()
        Me.ChkInnaDataOdDo = New System.Windows.Forms.CheckBox()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxIlosc.SuspendLayout()
        Me.GBoxCena.SuspendLayout()
        Me.GBoxZaliczki.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxZaliczki)
        Me.PanelFill.Controls.Add(Me.GBoxCena)
        Me.PanelFill.Controls.Add(Me.GBoxIlosc)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(671, 453)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Controls.Add(Me.ChkInnaDataOdDo)
        Me.GBox01.Controls.Add(Me.CboStawkaVat)
        Me.GBox01.Controls.Add(Me.LblStawkaVat)
        Me.GBox01.Controls.Add(Me.CboJm)
        Me.GBox01.Controls.Add(Me.LblJm)
        Me.GBox01.Controls.Add(Me.TxtNazwaSkladnika)
        Me.GBox01.Controls.Add(Me.LblNazwaSkladnika)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(671, 167)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(154, 109)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(115, 24)
        Me.CboStawkaVat.TabIndex = 44
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.AutoSize = True
        Me.LblStawkaVat.Location = New System.Drawing.Point(149, 88)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(76, 17)
        Me.LblStawkaVat.TabIndex = 48
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(12, 109)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(115, 24)
        Me.CboJm.TabIndex = 43
        Me.CboJm.Tag = ""
        '
        'LblJm
        '
        Me.LblJm.AutoSize = True
        Me.LblJm.Location = New System.Drawing.Point(9, 88)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(34, 17)
        Me.LblJm.TabIndex = 47
        Me.LblJm.Text = "J.m."
        '
        'TxtNazwaSkladnika
        '
        Me.TxtNazwaSkladnika.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaSkladnika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaSkladnika.Location = New System.Drawing.Point(12, 42)
        Me.TxtNazwaSkladnika.Name = "TxtNazwaSkladnika"
        Me.TxtNazwaSkladnika.Size = New System.Drawing.Size(644, 23)
        Me.TxtNazwaSkladnika.TabIndex = 0
        Me.TxtNazwaSkladnika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaSkladnika
        '
        Me.LblNazwaSkladnika.AutoSize = True
        Me.LblNazwaSkladnika.Location = New System.Drawing.Point(9, 20)
        Me.LblNazwaSkladnika.Name = "LblNazwaSkladnika"
        Me.LblNazwaSkladnika.Size = New System.Drawing.Size(61, 17)
        Me.LblNazwaSkladnika.TabIndex = 22
        Me.LblNazwaSkladnika.Text = "Składnik"
        '
        'TxtCena
        '
        Me.TxtCena.Location = New System.Drawing.Point(154, 36)
        Me.TxtCena.MaxLength = 12
        Me.TxtCena.Name = "TxtCena"
        Me.TxtCena.Size = New System.Drawing.Size(115, 22)
        Me.TxtCena.TabIndex = 3
        Me.TxtCena.Tag = ""
        Me.TxtCena.Text = "0,00"
        Me.TxtCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(154, 38)
        Me.TxtIlosc.MaxLength = 12
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(115, 22)
        Me.TxtIlosc.TabIndex = 2
        Me.TxtIlosc.Tag = "DEFAULT"
        Me.TxtIlosc.Text = "0,00"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GBoxIlosc
        '
        Me.GBoxIlosc.Controls.Add(Me.RbIloscJm)
        Me.GBoxIlosc.Controls.Add(Me.RbIloscWskazana)
        Me.GBoxIlosc.Controls.Add(Me.TxtIlosc)
        Me.GBoxIlosc.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxIlosc.Location = New System.Drawing.Point(0, 167)
        Me.GBoxIlosc.Name = "GBoxIlosc"
        Me.GBoxIlosc.Size = New System.Drawing.Size(671, 98)
        Me.GBoxIlosc.TabIndex = 2
        Me.GBoxIlosc.TabStop = False
        Me.GBoxIlosc.Text = "Ilość"
        '
        'RbIloscJm
        '
        Me.RbIloscJm.AutoSize = True
        Me.RbIloscJm.Location = New System.Drawing.Point(348, 39)
        Me.RbIloscJm.Name = "RbIloscJm"
        Me.RbIloscJm.Size = New System.Drawing.Size(222, 21)
        Me.RbIloscJm.TabIndex = 4
        Me.RbIloscJm.TabStop = True
        Me.RbIloscJm.Text = "Ilość zgodna z jednostką miary"
        Me.RbIloscJm.UseVisualStyleBackColor = True
        '
        'RbIloscWskazana
        '
        Me.RbIloscWskazana.AutoSize = True
        Me.RbIloscWskazana.Location = New System.Drawing.Point(12, 39)
        Me.RbIloscWskazana.Name = "RbIloscWskazana"
        Me.RbIloscWskazana.Size = New System.Drawing.Size(123, 21)
        Me.RbIloscWskazana.TabIndex = 3
        Me.RbIloscWskazana.TabStop = True
        Me.RbIloscWskazana.Text = "Ilość wskazana"
        Me.RbIloscWskazana.UseVisualStyleBackColor = True
        '
        'GBoxCena
        '
        Me.GBoxCena.Controls.Add(Me.RbCenaTypMiernika)
        Me.GBoxCena.Controls.Add(Me.RbCenaWskazana)
        Me.GBoxCena.Controls.Add(Me.TxtCena)
        Me.GBoxCena.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxCena.Location = New System.Drawing.Point(0, 265)
        Me.GBoxCena.Name = "GBoxCena"
        Me.GBoxCena.Size = New System.Drawing.Size(671, 88)
        Me.GBoxCena.TabIndex = 3
        Me.GBoxCena.TabStop = False
        Me.GBoxCena.Text = "Cena"
        '
        'RbCenaTypMiernika
        '
        Me.RbCenaTypMiernika.AutoSize = True
        Me.RbCenaTypMiernika.Location = New System.Drawing.Point(348, 36)
        Me.RbCenaTypMiernika.Name = "RbCenaTypMiernika"
        Me.RbCenaTypMiernika.Size = New System.Drawing.Size(308, 21)
        Me.RbCenaTypMiernika.TabIndex = 5
        Me.RbCenaTypMiernika.TabStop = True
        Me.RbCenaTypMiernika.Text = "Cena ustalona na poziomie rodzaju miernika"
        Me.RbCenaTypMiernika.UseVisualStyleBackColor = True
        '
        'RbCenaWskazana
        '
        Me.RbCenaWskazana.AutoSize = True
        Me.RbCenaWskazana.Location = New System.Drawing.Point(12, 36)
        Me.RbCenaWskazana.Name = "RbCenaWskazana"
        Me.RbCenaWskazana.Size = New System.Drawing.Size(128, 21)
        Me.RbCenaWskazana.TabIndex = 4
        Me.RbCenaWskazana.TabStop = True
        Me.RbCenaWskazana.Text = "Cena wskazana"
        Me.RbCenaWskazana.UseVisualStyleBackColor = True
        '
        'GBoxZaliczki
        '
        Me.GBoxZaliczki.Controls.Add(Me.RbOkrZalOkrLokalu)
        Me.GBoxZaliczki.Controls.Add(Me.RbOkrZalOkrRozliczenia)
        Me.GBoxZaliczki.Controls.Add(Me.ChkZaliczki)
        Me.GBoxZaliczki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxZaliczki.Location = New System.Drawing.Point(0, 353)
        Me.GBoxZaliczki.Name = "GBoxZaliczki"
        Me.GBoxZaliczki.Size = New System.Drawing.Size(671, 100)
        Me.GBoxZaliczki.TabIndex = 4
        Me.GBoxZaliczki.TabStop = False
        Me.GBoxZaliczki.Text = "Zaliczki"
        '
        'RbOkrZalOkrLokalu
        '
        Me.RbOkrZalOkrLokalu.AutoSize = True
        Me.RbOkrZalOkrLokalu.Location = New System.Drawing.Point(400, 43)
        Me.RbOkrZalOkrLokalu.Name = "RbOkrZalOkrLokalu"
        Me.RbOkrZalOkrLokalu.Size = New System.Drawing.Size(177, 21)
        Me.RbOkrZalOkrLokalu.TabIndex = 14
        Me.RbOkrZalOkrLokalu.TabStop = True
        Me.RbOkrZalOkrLokalu.Text = "z okresu płatnika lokalu"
        Me.RbOkrZalOkrLokalu.UseVisualStyleBackColor = True
        '
        'RbOkrZalOkrRozliczenia
        '
        Me.RbOkrZalOkrRozliczenia.AutoSize = True
        Me.RbOkrZalOkrRozliczenia.Location = New System.Drawing.Point(181, 43)
        Me.RbOkrZalOkrRozliczenia.Name = "RbOkrZalOkrRozliczenia"
        Me.RbOkrZalOkrRozliczenia.Size = New System.Drawing.Size(129, 21)
        Me.RbOkrZalOkrRozliczenia.TabIndex = 13
        Me.RbOkrZalOkrRozliczenia.TabStop = True
        Me.RbOkrZalOkrRozliczenia.Text = "z całego okresu"
        Me.RbOkrZalOkrRozliczenia.UseVisualStyleBackColor = True
        '
        'ChkZaliczki
        '
        Me.ChkZaliczki.AutoSize = True
        Me.ChkZaliczki.Location = New System.Drawing.Point(12, 44)
        Me.ChkZaliczki.Name = "ChkZaliczki"
        Me.ChkZaliczki.Size = New System.Drawing.Size(146, 21)
        Me.ChkZaliczki.TabIndex = 12
        Me.ChkZaliczki.Text = "Uwzględnij zaliczki"
        Me.ChkZaliczki.UseVisualStyleBackColor = True
        '
        'ChkInnaDataOdDo
        '
        Me.ChkInnaDataOdDo.AutoSize = True
        Me.ChkInnaDataOdDo.Location = New System.Drawing.Point(303, 111)
        Me.ChkInnaDataOdDo.Name = "ChkInnaDataOdDo"
        Me.ChkInnaDataOdDo.Size = New System.Drawing.Size(126, 21)
        Me.ChkInnaDataOdDo.TabIndex = 49
        Me.ChkInnaDataOdDo.Text = "Inny okres rozl."
        Me.ChkInnaDataOdDo.UseVisualStyleBackColor = True
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(439, 110)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
        Me.DtDataOd.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(436, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Od dnia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(550, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(553, 109)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDo.TabIndex = 52
        '
        'frmSkladnikRozliczeniaDodPoz
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(671, 490)
        Me.Name = "frmSkladnikRozliczeniaDodPoz"
        Me.Text = "Dodatkowa opłata"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBoxIlosc.ResumeLayout(False)
        Me.GBoxIlosc.PerformLayout()
        Me.GBoxCena.ResumeLayout(False)
        Me.GBoxCena.PerformLayout()
        Me.GBoxZaliczki.ResumeLayout(False)
        Me.GBoxZaliczki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCena As System.Windows.Forms.TextBox
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents GBoxCena As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxIlosc As System.Windows.Forms.GroupBox
    Friend WithEvents RbIloscWskazana As System.Windows.Forms.RadioButton
    Friend WithEvents RbIloscJm As System.Windows.Forms.RadioButton
    Friend WithEvents RbCenaWskazana As System.Windows.Forms.RadioButton
    Friend WithEvents RbCenaTypMiernika As System.Windows.Forms.RadioButton
    Friend WithEvents GBoxZaliczki As System.Windows.Forms.GroupBox
    Friend WithEvents RbOkrZalOkrLokalu As System.Windows.Forms.RadioButton
    Friend WithEvents RbOkrZalOkrRozliczenia As System.Windows.Forms.RadioButton
    Friend WithEvents ChkZaliczki As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents ChkInnaDataOdDo As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label1 As Label
End Class
