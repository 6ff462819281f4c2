<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintSendDokCzPowZbDok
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintSendDokCzPowZbDok))
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.GBoxOdbiorcy = New System.Windows.Forms.GroupBox()
        Me.RbOdbiorcyPrint = New System.Windows.Forms.RadioButton()
        Me.RbOdbiorcyEmail = New System.Windows.Forms.RadioButton()
        Me.ChkOdbiorcyPrintEmail = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GBoxZasoby = New System.Windows.Forms.GroupBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.LblTytul = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtDataSalda = New System.Windows.Forms.DateTimePicker()
        Me.ChkSalda = New System.Windows.Forms.CheckBox()
        Me.TxtTytul = New System.Windows.Forms.TextBox()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataDo = New PVDtPicker()
        Me.DtDataOd = New PVDtPicker()
        Me.PnlDaty = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PnlTytulTekstSalda = New System.Windows.Forms.Panel()
        Me.GBoxTytulTekstSalda = New System.Windows.Forms.GroupBox()
        Me.PnlZasoby = New System.Windows.Forms.Panel()
        Me.PnlOdbiorcy = New System.Windows.Forms.Panel()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.PanelFill.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GBoxOdbiorcy.SuspendLayout()
        Me.GBoxZasoby.SuspendLayout()
        Me.PnlDaty.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PnlTytulTekstSalda.SuspendLayout()
        Me.GBoxTytulTekstSalda.SuspendLayout()
        Me.PnlZasoby.SuspendLayout()
        Me.PnlOdbiorcy.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlBottom)
        Me.PanelFill.Controls.Add(Me.PnlOdbiorcy)
        Me.PanelFill.Controls.Add(Me.PnlZasoby)
        Me.PanelFill.Controls.Add(Me.PnlTytulTekstSalda)
        Me.PanelFill.Controls.Add(Me.PnlDaty)
        Me.PanelFill.Size = New System.Drawing.Size(584, 560)
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.CheckBox1)
        Me.GBoxDataDokumentu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(584, 57)
        Me.GBoxDataDokumentu.TabIndex = 2
        Me.GBoxDataDokumentu.TabStop = False
        '
        'GBoxOdbiorcy
        '
        Me.GBoxOdbiorcy.Controls.Add(Me.RbOdbiorcyPrint)
        Me.GBoxOdbiorcy.Controls.Add(Me.RbOdbiorcyEmail)
        Me.GBoxOdbiorcy.Controls.Add(Me.ChkOdbiorcyPrintEmail)
        Me.GBoxOdbiorcy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOdbiorcy.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOdbiorcy.Name = "GBoxOdbiorcy"
        Me.GBoxOdbiorcy.Size = New System.Drawing.Size(584, 70)
        Me.GBoxOdbiorcy.TabIndex = 30
        Me.GBoxOdbiorcy.TabStop = False
        Me.GBoxOdbiorcy.Text = "Odbiorcy:  wydruki / e-mail"
        '
        'RbOdbiorcyPrint
        '
        Me.RbOdbiorcyPrint.AutoSize = True
        Me.RbOdbiorcyPrint.Location = New System.Drawing.Point(174, 26)
        Me.RbOdbiorcyPrint.Name = "RbOdbiorcyPrint"
        Me.RbOdbiorcyPrint.Size = New System.Drawing.Size(80, 21)
        Me.RbOdbiorcyPrint.TabIndex = 2
        Me.RbOdbiorcyPrint.Text = "Wydruki"
        '
        'RbOdbiorcyEmail
        '
        Me.RbOdbiorcyEmail.AutoSize = True
        Me.RbOdbiorcyEmail.Checked = True
        Me.RbOdbiorcyEmail.Location = New System.Drawing.Point(331, 27)
        Me.RbOdbiorcyEmail.Name = "RbOdbiorcyEmail"
        Me.RbOdbiorcyEmail.Size = New System.Drawing.Size(68, 21)
        Me.RbOdbiorcyEmail.TabIndex = 1
        Me.RbOdbiorcyEmail.TabStop = True
        Me.RbOdbiorcyEmail.Text = "E-mail"
        '
        'ChkOdbiorcyPrintEmail
        '
        Me.ChkOdbiorcyPrintEmail.AutoSize = True
        Me.ChkOdbiorcyPrintEmail.Location = New System.Drawing.Point(18, 27)
        Me.ChkOdbiorcyPrintEmail.Name = "ChkOdbiorcyPrintEmail"
        Me.ChkOdbiorcyPrintEmail.Size = New System.Drawing.Size(87, 21)
        Me.ChkOdbiorcyPrintEmail.TabIndex = 0
        Me.ChkOdbiorcyPrintEmail.Text = "Odbiorcy"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(15, 21)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(273, 21)
        Me.CheckBox1.TabIndex = 29
        Me.CheckBox1.Text = "Ignoruj inne aktualnie wybrane kryteria"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GBoxZasoby
        '
        Me.GBoxZasoby.Controls.Add(Me.CboBudynek)
        Me.GBoxZasoby.Controls.Add(Me.ChkTypLokalu)
        Me.GBoxZasoby.Controls.Add(Me.CboTypLokalu)
        Me.GBoxZasoby.Controls.Add(Me.ChkBudynek)
        Me.GBoxZasoby.Controls.Add(Me.ChkOsiedle)
        Me.GBoxZasoby.Controls.Add(Me.CboOsiedle)
        Me.GBoxZasoby.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxZasoby.Location = New System.Drawing.Point(0, 0)
        Me.GBoxZasoby.Name = "GBoxZasoby"
        Me.GBoxZasoby.Size = New System.Drawing.Size(584, 169)
        Me.GBoxZasoby.TabIndex = 28
        Me.GBoxZasoby.TabStop = False
        Me.GBoxZasoby.Text = "Uwzględnij właścicieli z wybranych zasobów"
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.FormattingEnabled = True
        Me.CboBudynek.Location = New System.Drawing.Point(303, 54)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(265, 24)
        Me.CboBudynek.TabIndex = 5
        '
        'ChkTypLokalu
        '
        Me.ChkTypLokalu.AutoSize = True
        Me.ChkTypLokalu.Location = New System.Drawing.Point(18, 93)
        Me.ChkTypLokalu.Name = "ChkTypLokalu"
        Me.ChkTypLokalu.Size = New System.Drawing.Size(115, 21)
        Me.ChkTypLokalu.TabIndex = 6
        Me.ChkTypLokalu.Text = "Rodzaj lokalu"
        Me.ChkTypLokalu.UseVisualStyleBackColor = True
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.FormattingEnabled = True
        Me.CboTypLokalu.Location = New System.Drawing.Point(18, 120)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(266, 24)
        Me.CboTypLokalu.TabIndex = 7
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(303, 27)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(85, 21)
        Me.ChkBudynek.TabIndex = 4
        Me.ChkBudynek.Text = "Budynek"
        Me.ChkBudynek.UseVisualStyleBackColor = True
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.AutoSize = True
        Me.ChkOsiedle.Location = New System.Drawing.Point(18, 27)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(78, 21)
        Me.ChkOsiedle.TabIndex = 2
        Me.ChkOsiedle.Text = "Osiedle"
        Me.ChkOsiedle.UseVisualStyleBackColor = True
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.FormattingEnabled = True
        Me.CboOsiedle.Location = New System.Drawing.Point(18, 54)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(266, 24)
        Me.CboOsiedle.TabIndex = 3
        '
        'LblTytul
        '
        Me.LblTytul.AutoSize = True
        Me.LblTytul.Location = New System.Drawing.Point(12, 21)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(39, 17)
        Me.LblTytul.TabIndex = 12
        Me.LblTytul.Text = "Tytuł"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Uwzględnij dokumenty z okresu od dnia"
        '
        'DtDataSalda
        '
        Me.DtDataSalda.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSalda.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSalda.Location = New System.Drawing.Point(469, 146)
        Me.DtDataSalda.Name = "DtDataSalda"
        Me.DtDataSalda.Size = New System.Drawing.Size(99, 22)
        Me.DtDataSalda.TabIndex = 11
        '
        'ChkSalda
        '
        Me.ChkSalda.AutoSize = True
        Me.ChkSalda.Location = New System.Drawing.Point(15, 147)
        Me.ChkSalda.Name = "ChkSalda"
        Me.ChkSalda.Size = New System.Drawing.Size(346, 21)
        Me.ChkSalda.TabIndex = 10
        Me.ChkSalda.Text = "Dołącz informację o stanie rozrachunków na dzień"
        Me.ChkSalda.UseVisualStyleBackColor = True
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(15, 41)
        Me.TxtTytul.MaxLength = 100
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(553, 22)
        Me.TxtTytul.TabIndex = 8
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(15, 100)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(553, 24)
        Me.CboTekst.TabIndex = 9
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(12, 79)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(164, 17)
        Me.LblTekst.TabIndex = 10
        Me.LblTekst.Text = "Na wydruku umieść tekst"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(396, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(463, 25)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 1
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(285, 25)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 0
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'PnlDaty
        '
        Me.PnlDaty.Controls.Add(Me.GroupBox2)
        Me.PnlDaty.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlDaty.Location = New System.Drawing.Point(0, 0)
        Me.PnlDaty.Name = "PnlDaty"
        Me.PnlDaty.Size = New System.Drawing.Size(584, 71)
        Me.PnlDaty.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DtDataDo)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.DtDataOd)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 71)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Okres"
        '
        'PnlTytulTekstSalda
        '
        Me.PnlTytulTekstSalda.Controls.Add(Me.GBoxTytulTekstSalda)
        Me.PnlTytulTekstSalda.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTytulTekstSalda.Location = New System.Drawing.Point(0, 71)
        Me.PnlTytulTekstSalda.Name = "PnlTytulTekstSalda"
        Me.PnlTytulTekstSalda.Size = New System.Drawing.Size(584, 193)
        Me.PnlTytulTekstSalda.TabIndex = 4
        '
        'GBoxTytulTekstSalda
        '
        Me.GBoxTytulTekstSalda.Controls.Add(Me.DtDataSalda)
        Me.GBoxTytulTekstSalda.Controls.Add(Me.LblTekst)
        Me.GBoxTytulTekstSalda.Controls.Add(Me.CboTekst)
        Me.GBoxTytulTekstSalda.Controls.Add(Me.LblTytul)
        Me.GBoxTytulTekstSalda.Controls.Add(Me.TxtTytul)
        Me.GBoxTytulTekstSalda.Controls.Add(Me.ChkSalda)
        Me.GBoxTytulTekstSalda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTytulTekstSalda.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTytulTekstSalda.Name = "GBoxTytulTekstSalda"
        Me.GBoxTytulTekstSalda.Size = New System.Drawing.Size(584, 193)
        Me.GBoxTytulTekstSalda.TabIndex = 0
        Me.GBoxTytulTekstSalda.TabStop = False
        '
        'PnlZasoby
        '
        Me.PnlZasoby.Controls.Add(Me.GBoxZasoby)
        Me.PnlZasoby.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlZasoby.Location = New System.Drawing.Point(0, 264)
        Me.PnlZasoby.Name = "PnlZasoby"
        Me.PnlZasoby.Size = New System.Drawing.Size(584, 169)
        Me.PnlZasoby.TabIndex = 5
        '
        'PnlOdbiorcy
        '
        Me.PnlOdbiorcy.Controls.Add(Me.GBoxOdbiorcy)
        Me.PnlOdbiorcy.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlOdbiorcy.Location = New System.Drawing.Point(0, 433)
        Me.PnlOdbiorcy.Name = "PnlOdbiorcy"
        Me.PnlOdbiorcy.Size = New System.Drawing.Size(584, 70)
        Me.PnlOdbiorcy.TabIndex = 6
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.GBoxDataDokumentu)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBottom.Location = New System.Drawing.Point(0, 503)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(584, 57)
        Me.PnlBottom.TabIndex = 7
        '
        'frmPrintSendDokCzPowZbDok
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(584, 597)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintSendDokCzPowZbDok"
        Me.Text = "Wyślij powiadomienia dla właścicieli"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxDataDokumentu.PerformLayout()
        Me.GBoxOdbiorcy.ResumeLayout(False)
        Me.GBoxOdbiorcy.PerformLayout()
        Me.GBoxZasoby.ResumeLayout(False)
        Me.GBoxZasoby.PerformLayout()
        Me.PnlDaty.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlTytulTekstSalda.ResumeLayout(False)
        Me.GBoxTytulTekstSalda.ResumeLayout(False)
        Me.GBoxTytulTekstSalda.PerformLayout()
        Me.PnlZasoby.ResumeLayout(False)
        Me.PnlOdbiorcy.ResumeLayout(False)
        Me.PnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtDataSalda As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkSalda As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxZasoby As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxOdbiorcy As System.Windows.Forms.GroupBox
    Friend WithEvents RbOdbiorcyPrint As System.Windows.Forms.RadioButton
    Friend WithEvents RbOdbiorcyEmail As System.Windows.Forms.RadioButton
    Friend WithEvents ChkOdbiorcyPrintEmail As System.Windows.Forms.CheckBox
    Friend WithEvents PnlTytulTekstSalda As System.Windows.Forms.Panel
    Friend WithEvents GBoxTytulTekstSalda As System.Windows.Forms.GroupBox
    Friend WithEvents PnlDaty As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlOdbiorcy As System.Windows.Forms.Panel
    Friend WithEvents PnlZasoby As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
End Class
