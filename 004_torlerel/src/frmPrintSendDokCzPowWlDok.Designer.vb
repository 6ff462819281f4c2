<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintSendDokCzPowWlDok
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintSendDokCzPowWlDok))
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox
        Me.LblDo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DtDataSalda = New System.Windows.Forms.DateTimePicker
        Me.ChkSalda = New System.Windows.Forms.CheckBox
        Me.TxtTytul = New System.Windows.Forms.TextBox
        Me.CboTekst = New System.Windows.Forms.ComboBox
        Me.LblTekst = New System.Windows.Forms.Label
        Me.LblTytul = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.ChkOpisKwotyRazemPokaz = New System.Windows.Forms.CheckBox
        Me.TxtOpisKwotyRazemUjemna = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtOpisKwotyRazemDodatnia = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Size = New System.Drawing.Size(502, 385)
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.Label5)
        Me.GBoxDataDokumentu.Controls.Add(Me.TxtOpisKwotyRazemDodatnia)
        Me.GBoxDataDokumentu.Controls.Add(Me.Label4)
        Me.GBoxDataDokumentu.Controls.Add(Me.TxtOpisKwotyRazemUjemna)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkOpisKwotyRazemPokaz)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.Label3)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataSalda)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkSalda)
        Me.GBoxDataDokumentu.Controls.Add(Me.TxtTytul)
        Me.GBoxDataDokumentu.Controls.Add(Me.CboTekst)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblTekst)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblTytul)
        Me.GBoxDataDokumentu.Controls.Add(Me.Label2)
        Me.GBoxDataDokumentu.Controls.Add(Me.Label1)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(502, 385)
        Me.GBoxDataDokumentu.TabIndex = 2
        Me.GBoxDataDokumentu.TabStop = False
        '
        'LblDo
        '
        Me.LblDo.Location = New System.Drawing.Point(21, 28)
        Me.LblDo.Name = "LblDo"
        Me.LblDo.Size = New System.Drawing.Size(454, 17)
        Me.LblDo.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Uwzględnij dokumenty z okresu:"
        '
        'DtDataSalda
        '
        Me.DtDataSalda.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSalda.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSalda.Location = New System.Drawing.Point(45, 273)
        Me.DtDataSalda.Name = "DtDataSalda"
        Me.DtDataSalda.Size = New System.Drawing.Size(99, 22)
        Me.DtDataSalda.TabIndex = 14
        '
        'ChkSalda
        '
        Me.ChkSalda.AutoSize = True
        Me.ChkSalda.Location = New System.Drawing.Point(24, 246)
        Me.ChkSalda.Name = "ChkSalda"
        Me.ChkSalda.Size = New System.Drawing.Size(346, 21)
        Me.ChkSalda.TabIndex = 13
        Me.ChkSalda.Text = "Dołącz informację o stanie rozrachunków na dzień"
        Me.ChkSalda.UseVisualStyleBackColor = True
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(24, 146)
        Me.TxtTytul.MaxLength = 100
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(451, 22)
        Me.TxtTytul.TabIndex = 11
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(23, 201)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(451, 24)
        Me.CboTekst.TabIndex = 9
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(20, 181)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(164, 17)
        Me.LblTekst.TabIndex = 10
        Me.LblTekst.Text = "Na wydruku umieść tekst"
        '
        'LblTytul
        '
        Me.LblTytul.AutoSize = True
        Me.LblTytul.Location = New System.Drawing.Point(21, 126)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(39, 17)
        Me.LblTytul.TabIndex = 12
        Me.LblTytul.Text = "Tytuł"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(366, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Do dnia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Od dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(369, 86)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(241, 86)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkOpisKwotyRazemPokaz
        '
        Me.ChkOpisKwotyRazemPokaz.AutoSize = True
        Me.ChkOpisKwotyRazemPokaz.Location = New System.Drawing.Point(23, 320)
        Me.ChkOpisKwotyRazemPokaz.Name = "ChkOpisKwotyRazemPokaz"
        Me.ChkOpisKwotyRazemPokaz.Size = New System.Drawing.Size(201, 21)
        Me.ChkOpisKwotyRazemPokaz.TabIndex = 17
        Me.ChkOpisKwotyRazemPokaz.Text = "Dodatkowy opis sumy opłat"
        Me.ChkOpisKwotyRazemPokaz.UseVisualStyleBackColor = True
        '
        'TxtOpisKwotyRazemUjemna
        '
        Me.TxtOpisKwotyRazemUjemna.Location = New System.Drawing.Point(118, 347)
        Me.TxtOpisKwotyRazemUjemna.MaxLength = 50
        Me.TxtOpisKwotyRazemUjemna.Name = "TxtOpisKwotyRazemUjemna"
        Me.TxtOpisKwotyRazemUjemna.Size = New System.Drawing.Size(126, 22)
        Me.TxtOpisKwotyRazemUjemna.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 350)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Kwota < 0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(273, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Kwota > 0"
        '
        'TxtOpisKwotyRazemDodatnia
        '
        Me.TxtOpisKwotyRazemDodatnia.Location = New System.Drawing.Point(349, 347)
        Me.TxtOpisKwotyRazemDodatnia.MaxLength = 50
        Me.TxtOpisKwotyRazemDodatnia.Name = "TxtOpisKwotyRazemDodatnia"
        Me.TxtOpisKwotyRazemDodatnia.Size = New System.Drawing.Size(126, 22)
        Me.TxtOpisKwotyRazemDodatnia.TabIndex = 20
        '
        'frmPrintSendDokCzPowWlDok
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(502, 422)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintSendDokCzPowWlDok"
        Me.Text = "Wyślij powiadomienia dla właścicieli"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxDataDokumentu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtDataSalda As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkSalda As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents LblDo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtOpisKwotyRazemUjemna As System.Windows.Forms.TextBox
    Friend WithEvents ChkOpisKwotyRazemPokaz As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtOpisKwotyRazemDodatnia As System.Windows.Forms.TextBox
End Class
