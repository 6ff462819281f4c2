<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrukBlankietowLokale
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDrukBlankietowLokale))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.CboRachunkiBankowe = New System.Windows.Forms.ComboBox()
        Me.ChkEksport = New System.Windows.Forms.CheckBox()
        Me.TxtNazwaPlatnika = New System.Windows.Forms.TextBox()
        Me.LblNazwaPlatnika = New System.Windows.Forms.Label()
        Me.LblIloscKopii = New System.Windows.Forms.Label()
        Me.TxtIloscKopii = New System.Windows.Forms.NumericUpDown()
        Me.LblDzien = New System.Windows.Forms.Label()
        Me.DtData = New torlerel.PVDtPicker()
        Me.TxtTytulem02 = New System.Windows.Forms.TextBox()
        Me.LblTytulem2 = New System.Windows.Forms.Label()
        Me.TxtTytulem01 = New System.Windows.Forms.TextBox()
        Me.LblTytulem = New System.Windows.Forms.Label()
        Me.TxtNrRachunku = New System.Windows.Forms.TextBox()
        Me.LblRachunek = New System.Windows.Forms.Label()
        Me.RbRachunekWskazany = New System.Windows.Forms.RadioButton()
        Me.RbRachunekDodatkowy = New System.Windows.Forms.RadioButton()
        Me.RbRachunekPodstawowy = New System.Windows.Forms.RadioButton()
        Me.TxtZakres = New System.Windows.Forms.Label()
        Me.LblZakres = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        CType(Me.TxtIloscKopii, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(497, 443)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.CboRachunkiBankowe)
        Me.GBox01.Controls.Add(Me.ChkEksport)
        Me.GBox01.Controls.Add(Me.TxtNazwaPlatnika)
        Me.GBox01.Controls.Add(Me.LblNazwaPlatnika)
        Me.GBox01.Controls.Add(Me.LblIloscKopii)
        Me.GBox01.Controls.Add(Me.TxtIloscKopii)
        Me.GBox01.Controls.Add(Me.LblDzien)
        Me.GBox01.Controls.Add(Me.DtData)
        Me.GBox01.Controls.Add(Me.TxtTytulem02)
        Me.GBox01.Controls.Add(Me.LblTytulem2)
        Me.GBox01.Controls.Add(Me.TxtTytulem01)
        Me.GBox01.Controls.Add(Me.LblTytulem)
        Me.GBox01.Controls.Add(Me.TxtNrRachunku)
        Me.GBox01.Controls.Add(Me.LblRachunek)
        Me.GBox01.Controls.Add(Me.RbRachunekWskazany)
        Me.GBox01.Controls.Add(Me.RbRachunekDodatkowy)
        Me.GBox01.Controls.Add(Me.RbRachunekPodstawowy)
        Me.GBox01.Controls.Add(Me.TxtZakres)
        Me.GBox01.Controls.Add(Me.LblZakres)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(497, 443)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'CboRachunkiBankowe
        '
        Me.CboRachunkiBankowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunkiBankowe.FormattingEnabled = True
        Me.CboRachunkiBankowe.Location = New System.Drawing.Point(19, 145)
        Me.CboRachunkiBankowe.Name = "CboRachunkiBankowe"
        Me.CboRachunkiBankowe.Size = New System.Drawing.Size(456, 24)
        Me.CboRachunkiBankowe.TabIndex = 20
        '
        'ChkEksport
        '
        Me.ChkEksport.AutoSize = True
        Me.ChkEksport.Location = New System.Drawing.Point(173, 378)
        Me.ChkEksport.Name = "ChkEksport"
        Me.ChkEksport.Size = New System.Drawing.Size(293, 21)
        Me.ChkEksport.TabIndex = 19
        Me.ChkEksport.Text = "Drukuj w formacie umożliwiającym eksport"
        Me.ChkEksport.UseVisualStyleBackColor = True
        '
        'TxtNazwaPlatnika
        '
        Me.TxtNazwaPlatnika.Location = New System.Drawing.Point(19, 203)
        Me.TxtNazwaPlatnika.MaxLength = 100
        Me.TxtNazwaPlatnika.Name = "TxtNazwaPlatnika"
        Me.TxtNazwaPlatnika.Size = New System.Drawing.Size(456, 22)
        Me.TxtNazwaPlatnika.TabIndex = 6
        '
        'LblNazwaPlatnika
        '
        Me.LblNazwaPlatnika.Location = New System.Drawing.Point(19, 185)
        Me.LblNazwaPlatnika.Name = "LblNazwaPlatnika"
        Me.LblNazwaPlatnika.Size = New System.Drawing.Size(399, 18)
        Me.LblNazwaPlatnika.TabIndex = 18
        Me.LblNazwaPlatnika.Text = "Nazwa wpłacającego (jeżeli ma być inny niż płatnik lokalu)"
        '
        'LblIloscKopii
        '
        Me.LblIloscKopii.Location = New System.Drawing.Point(19, 360)
        Me.LblIloscKopii.Name = "LblIloscKopii"
        Me.LblIloscKopii.Size = New System.Drawing.Size(144, 18)
        Me.LblIloscKopii.TabIndex = 16
        Me.LblIloscKopii.Text = "Ilość kopii dla lokalu"
        '
        'TxtIloscKopii
        '
        Me.TxtIloscKopii.Location = New System.Drawing.Point(19, 378)
        Me.TxtIloscKopii.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.TxtIloscKopii.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtIloscKopii.Name = "TxtIloscKopii"
        Me.TxtIloscKopii.Size = New System.Drawing.Size(115, 22)
        Me.TxtIloscKopii.TabIndex = 9
        Me.TxtIloscKopii.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblDzien
        '
        Me.LblDzien.Location = New System.Drawing.Point(365, 28)
        Me.LblDzien.Name = "LblDzien"
        Me.LblDzien.Size = New System.Drawing.Size(96, 18)
        Me.LblDzien.TabIndex = 14
        Me.LblDzien.Text = "Na dzień"
        '
        'DtData
        '
        Me.DtData.CustomFormat = "yyyy-MM-dd"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(365, 46)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(110, 22)
        Me.DtData.TabIndex = 1
        Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtTytulem02
        '
        Me.TxtTytulem02.Location = New System.Drawing.Point(19, 318)
        Me.TxtTytulem02.MaxLength = 50
        Me.TxtTytulem02.Name = "TxtTytulem02"
        Me.TxtTytulem02.Size = New System.Drawing.Size(456, 22)
        Me.TxtTytulem02.TabIndex = 8
        '
        'LblTytulem2
        '
        Me.LblTytulem2.Location = New System.Drawing.Point(19, 300)
        Me.LblTytulem2.Name = "LblTytulem2"
        Me.LblTytulem2.Size = New System.Drawing.Size(236, 18)
        Me.LblTytulem2.TabIndex = 11
        Me.LblTytulem2.Text = "Tytułem (2 wiersz)"
        '
        'TxtTytulem01
        '
        Me.TxtTytulem01.Location = New System.Drawing.Point(19, 258)
        Me.TxtTytulem01.MaxLength = 50
        Me.TxtTytulem01.Name = "TxtTytulem01"
        Me.TxtTytulem01.Size = New System.Drawing.Size(456, 22)
        Me.TxtTytulem01.TabIndex = 7
        '
        'LblTytulem
        '
        Me.LblTytulem.Location = New System.Drawing.Point(19, 240)
        Me.LblTytulem.Name = "LblTytulem"
        Me.LblTytulem.Size = New System.Drawing.Size(120, 18)
        Me.LblTytulem.TabIndex = 9
        Me.LblTytulem.Text = "Tytułem"
        '
        'TxtNrRachunku
        '
        Me.TxtNrRachunku.Location = New System.Drawing.Point(19, 147)
        Me.TxtNrRachunku.MaxLength = 26
        Me.TxtNrRachunku.Name = "TxtNrRachunku"
        Me.TxtNrRachunku.Size = New System.Drawing.Size(447, 22)
        Me.TxtNrRachunku.TabIndex = 5
        '
        'LblRachunek
        '
        Me.LblRachunek.Location = New System.Drawing.Point(19, 88)
        Me.LblRachunek.Name = "LblRachunek"
        Me.LblRachunek.Size = New System.Drawing.Size(413, 18)
        Me.LblRachunek.TabIndex = 7
        Me.LblRachunek.Text = "Na blankietach umieść rachunek bankowy płatnika:"
        '
        'RbRachunekWskazany
        '
        Me.RbRachunekWskazany.Location = New System.Drawing.Point(336, 111)
        Me.RbRachunekWskazany.Name = "RbRachunekWskazany"
        Me.RbRachunekWskazany.Size = New System.Drawing.Size(110, 27)
        Me.RbRachunekWskazany.TabIndex = 4
        Me.RbRachunekWskazany.Text = "Wskazany"
        '
        'RbRachunekDodatkowy
        '
        Me.RbRachunekDodatkowy.Location = New System.Drawing.Point(173, 111)
        Me.RbRachunekDodatkowy.Name = "RbRachunekDodatkowy"
        Me.RbRachunekDodatkowy.Size = New System.Drawing.Size(120, 27)
        Me.RbRachunekDodatkowy.TabIndex = 3
        Me.RbRachunekDodatkowy.Text = "Dodatkowy"
        '
        'RbRachunekPodstawowy
        '
        Me.RbRachunekPodstawowy.Location = New System.Drawing.Point(19, 111)
        Me.RbRachunekPodstawowy.Name = "RbRachunekPodstawowy"
        Me.RbRachunekPodstawowy.Size = New System.Drawing.Size(125, 27)
        Me.RbRachunekPodstawowy.TabIndex = 2
        Me.RbRachunekPodstawowy.Text = "Podstawowy"
        '
        'TxtZakres
        '
        Me.TxtZakres.BackColor = System.Drawing.SystemColors.Window
        Me.TxtZakres.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtZakres.Location = New System.Drawing.Point(19, 46)
        Me.TxtZakres.Name = "TxtZakres"
        Me.TxtZakres.Size = New System.Drawing.Size(331, 23)
        Me.TxtZakres.TabIndex = 0
        Me.TxtZakres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblZakres
        '
        Me.LblZakres.Location = New System.Drawing.Point(19, 28)
        Me.LblZakres.Name = "LblZakres"
        Me.LblZakres.Size = New System.Drawing.Size(331, 18)
        Me.LblZakres.TabIndex = 2
        Me.LblZakres.Text = "Zakres"
        '
        'frmDrukBlankietowLokale
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(497, 480)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDrukBlankietowLokale"
        Me.Text = "Druk blankietów wpłaty / przelewu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        CType(Me.TxtIloscKopii, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblTytulem2 As System.Windows.Forms.Label
    Friend WithEvents LblTytulem As System.Windows.Forms.Label
    Friend WithEvents TxtNrRachunku As System.Windows.Forms.TextBox
    Friend WithEvents LblRachunek As System.Windows.Forms.Label
    Friend WithEvents RbRachunekWskazany As System.Windows.Forms.RadioButton
    Friend WithEvents RbRachunekDodatkowy As System.Windows.Forms.RadioButton
    Friend WithEvents RbRachunekPodstawowy As System.Windows.Forms.RadioButton
    Friend WithEvents TxtZakres As System.Windows.Forms.Label
    Friend WithEvents LblZakres As System.Windows.Forms.Label
    Friend WithEvents LblDzien As System.Windows.Forms.Label
    Friend WithEvents DtData As torlerel.PVDtPicker
    Friend WithEvents TxtTytulem02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTytulem01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtIloscKopii As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblIloscKopii As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaPlatnika As Windows.Forms.TextBox
    Friend WithEvents ChkEksport As Windows.Forms.CheckBox
    Friend WithEvents CboRachunkiBankowe As Windows.Forms.ComboBox
    Friend WithEvents LblNazwaPlatnika As Windows.Forms.Label
End Class
