<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDokCzPowWl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintDokCzPowWl))
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.DtDataSalda = New System.Windows.Forms.DateTimePicker
        Me.ChkSalda = New System.Windows.Forms.CheckBox
        Me.RbTypDokumenty = New System.Windows.Forms.RadioButton
        Me.SummaryTypeRadio = New System.Windows.Forms.RadioButton
        Me.LblTytul = New System.Windows.Forms.Label
        Me.TxtTytul = New System.Windows.Forms.TextBox
        Me.LblTekst = New System.Windows.Forms.Label
        Me.CboTekst = New System.Windows.Forms.ComboBox
        Me.GBox02 = New System.Windows.Forms.GroupBox
        Me.GBox03 = New System.Windows.Forms.GroupBox
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.VatPanel = New System.Windows.Forms.Panel
        Me.PayerPanel = New System.Windows.Forms.Panel
        Me.NoVatRadio = New System.Windows.Forms.RadioButton
        Me.RBVatYes = New System.Windows.Forms.RadioButton
        Me.RBPlatnik = New System.Windows.Forms.RadioButton
        Me.RBWlasciciel = New System.Windows.Forms.RadioButton
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBox02.SuspendLayout()
        Me.GBox03.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.VatPanel.SuspendLayout()
        Me.PayerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PayerPanel)
        Me.PanelFill.Controls.Add(Me.VatPanel)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(489, 510)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.DtDataSalda)
        Me.GBox01.Controls.Add(Me.ChkSalda)
        Me.GBox01.Controls.Add(Me.RbTypDokumenty)
        Me.GBox01.Controls.Add(Me.TxtTytul)
        Me.GBox01.Controls.Add(Me.SummaryTypeRadio)
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.LblTekst)
        Me.GBox01.Controls.Add(Me.LblTytul)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(489, 293)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Rodzaj wydruku"
        '
        'DtDataSalda
        '
        Me.DtDataSalda.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSalda.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSalda.Location = New System.Drawing.Point(39, 238)
        Me.DtDataSalda.Name = "DtDataSalda"
        Me.DtDataSalda.Size = New System.Drawing.Size(99, 22)
        Me.DtDataSalda.TabIndex = 8
        '
        'ChkSalda
        '
        Me.ChkSalda.AutoSize = True
        Me.ChkSalda.Location = New System.Drawing.Point(18, 211)
        Me.ChkSalda.Name = "ChkSalda"
        Me.ChkSalda.Size = New System.Drawing.Size(346, 21)
        Me.ChkSalda.TabIndex = 7
        Me.ChkSalda.Text = "Dołącz informację o stanie rozrachunków na dzień"
        Me.ChkSalda.UseVisualStyleBackColor = True
        '
        'RbTypDokumenty
        '
        Me.RbTypDokumenty.AutoSize = True
        Me.RbTypDokumenty.Location = New System.Drawing.Point(265, 51)
        Me.RbTypDokumenty.Name = "RbTypDokumenty"
        Me.RbTypDokumenty.Size = New System.Drawing.Size(199, 21)
        Me.RbTypDokumenty.TabIndex = 6
        Me.RbTypDokumenty.TabStop = True
        Me.RbTypDokumenty.Text = "Z podziałem na dokumenty"
        Me.RbTypDokumenty.UseVisualStyleBackColor = True
        '
        'SummaryTypeRadio
        '
        Me.SummaryTypeRadio.AutoSize = True
        Me.SummaryTypeRadio.Location = New System.Drawing.Point(19, 51)
        Me.SummaryTypeRadio.Name = "SummaryTypeRadio"
        Me.SummaryTypeRadio.Size = New System.Drawing.Size(83, 21)
        Me.SummaryTypeRadio.TabIndex = 5
        Me.SummaryTypeRadio.TabStop = True
        Me.SummaryTypeRadio.Text = "Zbiorczy"
        Me.SummaryTypeRadio.UseVisualStyleBackColor = True
        '
        'LblTytul
        '
        Me.LblTytul.AutoSize = True
        Me.LblTytul.Location = New System.Drawing.Point(15, 91)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(39, 17)
        Me.LblTytul.TabIndex = 4
        Me.LblTytul.Text = "Tytuł"
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(18, 111)
        Me.TxtTytul.MaxLength = 100
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(451, 22)
        Me.TxtTytul.TabIndex = 3
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(14, 146)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(164, 17)
        Me.LblTekst.TabIndex = 2
        Me.LblTekst.Text = "Na wydruku umieść tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(17, 166)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(451, 24)
        Me.CboTekst.TabIndex = 1
        '
        'GBox02
        '
        Me.GBox02.Controls.Add(Me.NoVatRadio)
        Me.GBox02.Controls.Add(Me.RBVatYes)
        Me.GBox02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox02.Location = New System.Drawing.Point(0, 0)
        Me.GBox02.Name = "GBox02"
        Me.GBox02.Size = New System.Drawing.Size(489, 107)
        Me.GBox02.TabIndex = 1
        Me.GBox02.TabStop = False
        Me.GBox02.Text = "Informacja o vat"
        '
        'GBox03
        '
        Me.GBox03.Controls.Add(Me.RBPlatnik)
        Me.GBox03.Controls.Add(Me.RBWlasciciel)
        Me.GBox03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox03.Location = New System.Drawing.Point(0, 0)
        Me.GBox03.Name = "GBox03"
        Me.GBox03.Size = New System.Drawing.Size(489, 110)
        Me.GBox03.TabIndex = 2
        Me.GBox03.TabStop = False
        Me.GBox03.Text = "Płatnik / właściciel"
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBox01)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(489, 293)
        Me.PnlTop.TabIndex = 3
        '
        'VatPanel
        '
        Me.VatPanel.Controls.Add(Me.GBox02)
        Me.VatPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.VatPanel.Location = New System.Drawing.Point(0, 293)
        Me.VatPanel.Name = "VatPanel"
        Me.VatPanel.Size = New System.Drawing.Size(489, 107)
        Me.VatPanel.TabIndex = 4
        '
        'PayerPanel
        '
        Me.PayerPanel.Controls.Add(Me.GBox03)
        Me.PayerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PayerPanel.Location = New System.Drawing.Point(0, 400)
        Me.PayerPanel.Name = "PayerPanel"
        Me.PayerPanel.Size = New System.Drawing.Size(489, 110)
        Me.PayerPanel.TabIndex = 5
        '
        'NoVatRadio
        '
        Me.NoVatRadio.AutoSize = True
        Me.NoVatRadio.Location = New System.Drawing.Point(265, 48)
        Me.NoVatRadio.Name = "NoVatRadio"
        Me.NoVatRadio.Size = New System.Drawing.Size(152, 21)
        Me.NoVatRadio.TabIndex = 8
        Me.NoVatRadio.TabStop = True
        Me.NoVatRadio.Text = "Bez informacji o vat"
        Me.NoVatRadio.UseVisualStyleBackColor = True
        '
        'RBVatYes
        '
        Me.RBVatYes.AutoSize = True
        Me.RBVatYes.Location = New System.Drawing.Point(27, 48)
        Me.RBVatYes.Name = "RBVatYes"
        Me.RBVatYes.Size = New System.Drawing.Size(177, 21)
        Me.RBVatYes.TabIndex = 7
        Me.RBVatYes.TabStop = True
        Me.RBVatYes.Text = "Wraz z informacją o vat"
        Me.RBVatYes.UseVisualStyleBackColor = True
        '
        'RBPlatnik
        '
        Me.RBPlatnik.AutoSize = True
        Me.RBPlatnik.Location = New System.Drawing.Point(265, 47)
        Me.RBPlatnik.Name = "RBPlatnik"
        Me.RBPlatnik.Size = New System.Drawing.Size(103, 21)
        Me.RBPlatnik.TabIndex = 10
        Me.RBPlatnik.TabStop = True
        Me.RBPlatnik.Text = "Dla płatnika"
        Me.RBPlatnik.UseVisualStyleBackColor = True
        '
        'RBWlasciciel
        '
        Me.RBWlasciciel.AutoSize = True
        Me.RBWlasciciel.Location = New System.Drawing.Point(27, 47)
        Me.RBWlasciciel.Name = "RBWlasciciel"
        Me.RBWlasciciel.Size = New System.Drawing.Size(120, 21)
        Me.RBWlasciciel.TabIndex = 9
        Me.RBWlasciciel.TabStop = True
        Me.RBWlasciciel.Text = "Dla właściciela"
        Me.RBWlasciciel.UseVisualStyleBackColor = True
        '
        'frmPrintDokCzPowWl
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(489, 547)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintDokCzPowWl"
        Me.Text = "Wydruk powiadomień dla właściciela/płatnika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBox02.ResumeLayout(False)
        Me.GBox02.PerformLayout()
        Me.GBox03.ResumeLayout(False)
        Me.GBox03.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.VatPanel.ResumeLayout(False)
        Me.PayerPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents SummaryTypeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents RbTypDokumenty As System.Windows.Forms.RadioButton
    Friend WithEvents ChkSalda As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataSalda As System.Windows.Forms.DateTimePicker
    Friend WithEvents GBox02 As System.Windows.Forms.GroupBox
    Friend WithEvents PayerPanel As System.Windows.Forms.Panel
    Friend WithEvents GBox03 As System.Windows.Forms.GroupBox
    Friend WithEvents VatPanel As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents NoVatRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RBVatYes As System.Windows.Forms.RadioButton
    Friend WithEvents RBPlatnik As System.Windows.Forms.RadioButton
    Friend WithEvents RBWlasciciel As System.Windows.Forms.RadioButton

End Class
