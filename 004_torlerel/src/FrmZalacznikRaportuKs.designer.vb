<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZalacznikRaportuKs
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
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.ChkSumaKwoty = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtNazwaKwoty = New System.Windows.Forms.TextBox()
        Me.ChkAktywny = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboTypKwoty = New System.Windows.Forms.ComboBox()
        Me.TxtTekst = New System.Windows.Forms.Label()
        Me.BtTekstStopki = New System.Windows.Forms.Button()
        Me.CboRodzaj = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtTekst = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtTekstStopki = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboPodzial = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkNowaStrona = New System.Windows.Forms.CheckBox()
        Me.ChkUkryjNrStrony = New System.Windows.Forms.CheckBox()
        Me.ChkUkryjDataWydruku = New System.Windows.Forms.CheckBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabKonta = New System.Windows.Forms.TabPage()
        Me.PnlListVKonta = New System.Windows.Forms.Panel()
        Me.ListVKonta = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.PnlKontaToolBar = New System.Windows.Forms.Panel()
        Me.ToolStripKonta = New System.Windows.Forms.ToolStrip()
        Me.TsBtNewKonto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtDeleteKonto = New System.Windows.Forms.ToolStripButton()
        Me.TabRejestry = New System.Windows.Forms.TabPage()
        Me.PnlListVRejestry = New System.Windows.Forms.Panel()
        Me.ListVRejestry = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.PnlToolBarRejestry = New System.Windows.Forms.Panel()
        Me.RbRejestryExclude = New System.Windows.Forms.RadioButton()
        Me.RbRejestryInclude = New System.Windows.Forms.RadioButton()
        Me.RbRejestryAll = New System.Windows.Forms.RadioButton()
        Me.ToolStripRejestry = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtNewRejestr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtDeleteRejestr = New System.Windows.Forms.ToolStripButton()
        Me.PanelFill.SuspendLayout
        Me.PnlTop.SuspendLayout
        Me.PnlFill.SuspendLayout
        Me.Tab.SuspendLayout
        Me.TabKonta.SuspendLayout
        Me.PnlListVKonta.SuspendLayout
        Me.PnlKontaToolBar.SuspendLayout
        Me.ToolStripKonta.SuspendLayout
        Me.TabRejestry.SuspendLayout
        Me.PnlListVRejestry.SuspendLayout
        Me.PnlToolBarRejestry.SuspendLayout
        Me.ToolStripRejestry.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(654, 660)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.ChkSumaKwoty)
        Me.PnlTop.Controls.Add(Me.Label8)
        Me.PnlTop.Controls.Add(Me.TxtNazwaKwoty)
        Me.PnlTop.Controls.Add(Me.ChkAktywny)
        Me.PnlTop.Controls.Add(Me.Label2)
        Me.PnlTop.Controls.Add(Me.TxtNazwa)
        Me.PnlTop.Controls.Add(Me.Label6)
        Me.PnlTop.Controls.Add(Me.CboTypKwoty)
        Me.PnlTop.Controls.Add(Me.TxtTekst)
        Me.PnlTop.Controls.Add(Me.BtTekstStopki)
        Me.PnlTop.Controls.Add(Me.CboRodzaj)
        Me.PnlTop.Controls.Add(Me.Label5)
        Me.PnlTop.Controls.Add(Me.BtTekst)
        Me.PnlTop.Controls.Add(Me.Label1)
        Me.PnlTop.Controls.Add(Me.TxtTekstStopki)
        Me.PnlTop.Controls.Add(Me.Label4)
        Me.PnlTop.Controls.Add(Me.CboPodzial)
        Me.PnlTop.Controls.Add(Me.Label3)
        Me.PnlTop.Controls.Add(Me.ChkNowaStrona)
        Me.PnlTop.Controls.Add(Me.ChkUkryjNrStrony)
        Me.PnlTop.Controls.Add(Me.ChkUkryjDataWydruku)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(654, 378)
        Me.PnlTop.TabIndex = 16
        '
        'ChkSumaKwoty
        '
        Me.ChkSumaKwoty.AutoSize = true
        Me.ChkSumaKwoty.Location = New System.Drawing.Point(416, 92)
        Me.ChkSumaKwoty.Name = "ChkSumaKwoty"
        Me.ChkSumaKwoty.Size = New System.Drawing.Size(66, 21)
        Me.ChkSumaKwoty.TabIndex = 5
        Me.ChkSumaKwoty.Text = "Suma"
        Me.ChkSumaKwoty.UseVisualStyleBackColor = true
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(486, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 17)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Nazwa kwoty"
        '
        'TxtNazwaKwoty
        '
        Me.TxtNazwaKwoty.Location = New System.Drawing.Point(486, 91)
        Me.TxtNazwaKwoty.MaxLength = 20
        Me.TxtNazwaKwoty.Name = "TxtNazwaKwoty"
        Me.TxtNazwaKwoty.Size = New System.Drawing.Size(153, 22)
        Me.TxtNazwaKwoty.TabIndex = 6
        '
        'ChkAktywny
        '
        Me.ChkAktywny.AutoSize = true
        Me.ChkAktywny.Checked = true
        Me.ChkAktywny.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAktywny.Location = New System.Drawing.Point(12, 283)
        Me.ChkAktywny.Name = "ChkAktywny"
        Me.ChkAktywny.Size = New System.Drawing.Size(134, 21)
        Me.ChkAktywny.TabIndex = 9
        Me.ChkAktywny.Text = "Aktywny / Drukuj"
        Me.ChkAktywny.UseVisualStyleBackColor = true
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(12, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 33)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(627, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(325, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Typ kwoty"
        '
        'CboTypKwoty
        '
        Me.CboTypKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwoty.FormattingEnabled = true
        Me.CboTypKwoty.Location = New System.Drawing.Point(328, 90)
        Me.CboTypKwoty.Name = "CboTypKwoty"
        Me.CboTypKwoty.Size = New System.Drawing.Size(82, 24)
        Me.CboTypKwoty.TabIndex = 4
        '
        'TxtTekst
        '
        Me.TxtTekst.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTekst.Location = New System.Drawing.Point(12, 154)
        Me.TxtTekst.Name = "TxtTekst"
        Me.TxtTekst.Size = New System.Drawing.Size(596, 23)
        Me.TxtTekst.TabIndex = 1
        Me.TxtTekst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtTekstStopki
        '
        Me.BtTekstStopki.Image = My.Resources.Resources.Open16
        Me.BtTekstStopki.Location = New System.Drawing.Point(614, 226)
        Me.BtTekstStopki.Name = "BtTekstStopki"
        Me.BtTekstStopki.Size = New System.Drawing.Size(25, 25)
        Me.BtTekstStopki.TabIndex = 8
        Me.BtTekstStopki.Tag = "OPENTEKSTSTOPKI"
        Me.BtTekstStopki.UseVisualStyleBackColor = true
        '
        'CboRodzaj
        '
        Me.CboRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzaj.FormattingEnabled = true
        Me.CboRodzaj.Location = New System.Drawing.Point(12, 90)
        Me.CboRodzaj.Name = "CboRodzaj"
        Me.CboRodzaj.Size = New System.Drawing.Size(152, 24)
        Me.CboRodzaj.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(9, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Tekst stopki"
        '
        'BtTekst
        '
        Me.BtTekst.Image = My.Resources.Resources.Open16
        Me.BtTekst.Location = New System.Drawing.Point(614, 153)
        Me.BtTekst.Name = "BtTekst"
        Me.BtTekst.Size = New System.Drawing.Size(25, 25)
        Me.BtTekst.TabIndex = 7
        Me.BtTekst.Tag = "OPENTEKST"
        Me.BtTekst.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(9, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Tekst"
        '
        'TxtTekstStopki
        '
        Me.TxtTekstStopki.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTekstStopki.Location = New System.Drawing.Point(12, 226)
        Me.TxtTekstStopki.Name = "TxtTekstStopki"
        Me.TxtTekstStopki.Size = New System.Drawing.Size(596, 23)
        Me.TxtTekstStopki.TabIndex = 3
        Me.TxtTekstStopki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(167, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Poziom szczegółowości"
        '
        'CboPodzial
        '
        Me.CboPodzial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodzial.FormattingEnabled = true
        Me.CboPodzial.Location = New System.Drawing.Point(170, 90)
        Me.CboPodzial.Name = "CboPodzial"
        Me.CboPodzial.Size = New System.Drawing.Size(152, 24)
        Me.CboPodzial.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(9, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Rodzaj"
        '
        'ChkNowaStrona
        '
        Me.ChkNowaStrona.AutoSize = true
        Me.ChkNowaStrona.Checked = true
        Me.ChkNowaStrona.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkNowaStrona.Location = New System.Drawing.Point(190, 283)
        Me.ChkNowaStrona.Name = "ChkNowaStrona"
        Me.ChkNowaStrona.Size = New System.Drawing.Size(178, 21)
        Me.ChkNowaStrona.TabIndex = 10
        Me.ChkNowaStrona.Text = "Zacznij od nowej strony"
        Me.ChkNowaStrona.UseVisualStyleBackColor = true
        '
        'ChkUkryjNrStrony
        '
        Me.ChkUkryjNrStrony.AutoSize = true
        Me.ChkUkryjNrStrony.Location = New System.Drawing.Point(211, 252)
        Me.ChkUkryjNrStrony.Name = "ChkUkryjNrStrony"
        Me.ChkUkryjNrStrony.Size = New System.Drawing.Size(225, 21)
        Me.ChkUkryjNrStrony.TabIndex = 8
        Me.ChkUkryjNrStrony.Text = "Na wydruku ukryj numer strony"
        Me.ChkUkryjNrStrony.UseVisualStyleBackColor = true
        Me.ChkUkryjNrStrony.Visible = false
        '
        'ChkUkryjDataWydruku
        '
        Me.ChkUkryjDataWydruku.AutoSize = true
        Me.ChkUkryjDataWydruku.Location = New System.Drawing.Point(401, 252)
        Me.ChkUkryjDataWydruku.Name = "ChkUkryjDataWydruku"
        Me.ChkUkryjDataWydruku.Size = New System.Drawing.Size(226, 21)
        Me.ChkUkryjDataWydruku.TabIndex = 7
        Me.ChkUkryjDataWydruku.Text = "Na wydruku ukryj datę wydruku"
        Me.ChkUkryjDataWydruku.UseVisualStyleBackColor = true
        Me.ChkUkryjDataWydruku.Visible = false
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.Tab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 378)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(654, 282)
        Me.PnlFill.TabIndex = 17
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabKonta)
        Me.Tab.Controls.Add(Me.TabRejestry)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(654, 282)
        Me.Tab.TabIndex = 17
        '
        'TabKonta
        '
        Me.TabKonta.Controls.Add(Me.PnlListVKonta)
        Me.TabKonta.Controls.Add(Me.PnlKontaToolBar)
        Me.TabKonta.Location = New System.Drawing.Point(4, 25)
        Me.TabKonta.Name = "TabKonta"
        Me.TabKonta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKonta.Size = New System.Drawing.Size(646, 253)
        Me.TabKonta.TabIndex = 0
        Me.TabKonta.Text = "Konta"
        Me.TabKonta.UseVisualStyleBackColor = true
        '
        'PnlListVKonta
        '
        Me.PnlListVKonta.Controls.Add(Me.ListVKonta)
        Me.PnlListVKonta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVKonta.Location = New System.Drawing.Point(3, 28)
        Me.PnlListVKonta.Name = "PnlListVKonta"
        Me.PnlListVKonta.Size = New System.Drawing.Size(640, 222)
        Me.PnlListVKonta.TabIndex = 1
        '
        'ListVKonta
        '
        Me.ListVKonta.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListVKonta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVKonta.HideSelection = false
        Me.ListVKonta.Location = New System.Drawing.Point(0, 0)
        Me.ListVKonta.Name = "ListVKonta"
        Me.ListVKonta.Size = New System.Drawing.Size(640, 222)
        Me.ListVKonta.TabIndex = 0
        Me.ListVKonta.UseCompatibleStateImageBehavior = false
        Me.ListVKonta.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nr konta"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nazwa"
        Me.ColumnHeader2.Width = 400
        '
        'PnlKontaToolBar
        '
        Me.PnlKontaToolBar.Controls.Add(Me.ToolStripKonta)
        Me.PnlKontaToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlKontaToolBar.Location = New System.Drawing.Point(3, 3)
        Me.PnlKontaToolBar.Name = "PnlKontaToolBar"
        Me.PnlKontaToolBar.Size = New System.Drawing.Size(640, 25)
        Me.PnlKontaToolBar.TabIndex = 0
        '
        'ToolStripKonta
        '
        Me.ToolStripKonta.ImageScalingSize = New System.Drawing.Size(19, 19)
        Me.ToolStripKonta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtNewKonto, Me.ToolStripSeparator1, Me.TsBtDeleteKonto})
        Me.ToolStripKonta.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripKonta.Name = "ToolStripKonta"
        Me.ToolStripKonta.Size = New System.Drawing.Size(640, 26)
        Me.ToolStripKonta.TabIndex = 0
        '
        'TsBtNewKonto
        '
        Me.TsBtNewKonto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtNewKonto.Image = My.Resources.Resources._New
        Me.TsBtNewKonto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtNewKonto.Name = "TsBtNewKonto"
        Me.TsBtNewKonto.Size = New System.Drawing.Size(29, 23)
        Me.TsBtNewKonto.Tag = "NEWKONTO"
        Me.TsBtNewKonto.Text = "Nowe konto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'TsBtDeleteKonto
        '
        Me.TsBtDeleteKonto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtDeleteKonto.Image = My.Resources.Resources.Delete16
        Me.TsBtDeleteKonto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtDeleteKonto.Name = "TsBtDeleteKonto"
        Me.TsBtDeleteKonto.Size = New System.Drawing.Size(29, 23)
        Me.TsBtDeleteKonto.Tag = "DELETEKONTO"
        Me.TsBtDeleteKonto.Text = "Usuń"
        '
        'TabRejestry
        '
        Me.TabRejestry.Controls.Add(Me.PnlListVRejestry)
        Me.TabRejestry.Controls.Add(Me.PnlToolBarRejestry)
        Me.TabRejestry.Location = New System.Drawing.Point(4, 25)
        Me.TabRejestry.Name = "TabRejestry"
        Me.TabRejestry.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRejestry.Size = New System.Drawing.Size(646, 253)
        Me.TabRejestry.TabIndex = 1
        Me.TabRejestry.Text = "Uwzględniaj zapisy z rejestrów"
        Me.TabRejestry.UseVisualStyleBackColor = true
        '
        'PnlListVRejestry
        '
        Me.PnlListVRejestry.Controls.Add(Me.ListVRejestry)
        Me.PnlListVRejestry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVRejestry.Location = New System.Drawing.Point(3, 28)
        Me.PnlListVRejestry.Name = "PnlListVRejestry"
        Me.PnlListVRejestry.Size = New System.Drawing.Size(640, 222)
        Me.PnlListVRejestry.TabIndex = 2
        '
        'ListVRejestry
        '
        Me.ListVRejestry.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListVRejestry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVRejestry.HideSelection = false
        Me.ListVRejestry.Location = New System.Drawing.Point(0, 0)
        Me.ListVRejestry.Name = "ListVRejestry"
        Me.ListVRejestry.Size = New System.Drawing.Size(640, 222)
        Me.ListVRejestry.TabIndex = 0
        Me.ListVRejestry.UseCompatibleStateImageBehavior = false
        Me.ListVRejestry.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Nazwa"
        Me.ColumnHeader3.Width = 500
        '
        'PnlToolBarRejestry
        '
        Me.PnlToolBarRejestry.Controls.Add(Me.RbRejestryExclude)
        Me.PnlToolBarRejestry.Controls.Add(Me.RbRejestryInclude)
        Me.PnlToolBarRejestry.Controls.Add(Me.RbRejestryAll)
        Me.PnlToolBarRejestry.Controls.Add(Me.ToolStripRejestry)
        Me.PnlToolBarRejestry.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlToolBarRejestry.Location = New System.Drawing.Point(3, 3)
        Me.PnlToolBarRejestry.Name = "PnlToolBarRejestry"
        Me.PnlToolBarRejestry.Size = New System.Drawing.Size(640, 25)
        Me.PnlToolBarRejestry.TabIndex = 1
        '
        'RbRejestryExclude
        '
        Me.RbRejestryExclude.AutoSize = true
        Me.RbRejestryExclude.Location = New System.Drawing.Point(409, 1)
        Me.RbRejestryExclude.Name = "RbRejestryExclude"
        Me.RbRejestryExclude.Size = New System.Drawing.Size(125, 21)
        Me.RbRejestryExclude.TabIndex = 3
        Me.RbRejestryExclude.TabStop = true
        Me.RbRejestryExclude.Text = "Pomiń wybrane"
        Me.RbRejestryExclude.UseVisualStyleBackColor = true
        '
        'RbRejestryInclude
        '
        Me.RbRejestryInclude.AutoSize = true
        Me.RbRejestryInclude.Location = New System.Drawing.Point(263, 1)
        Me.RbRejestryInclude.Name = "RbRejestryInclude"
        Me.RbRejestryInclude.Size = New System.Drawing.Size(100, 21)
        Me.RbRejestryInclude.TabIndex = 2
        Me.RbRejestryInclude.TabStop = true
        Me.RbRejestryInclude.Text = "Wybranych"
        Me.RbRejestryInclude.UseVisualStyleBackColor = true
        '
        'RbRejestryAll
        '
        Me.RbRejestryAll.AutoSize = true
        Me.RbRejestryAll.Location = New System.Drawing.Point(129, 1)
        Me.RbRejestryAll.Name = "RbRejestryAll"
        Me.RbRejestryAll.Size = New System.Drawing.Size(99, 21)
        Me.RbRejestryAll.TabIndex = 1
        Me.RbRejestryAll.TabStop = true
        Me.RbRejestryAll.Text = "Wszystkich"
        Me.RbRejestryAll.UseVisualStyleBackColor = true
        '
        'ToolStripRejestry
        '
        Me.ToolStripRejestry.ImageScalingSize = New System.Drawing.Size(19, 19)
        Me.ToolStripRejestry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtNewRejestr, Me.ToolStripSeparator2, Me.ToolStripBtDeleteRejestr})
        Me.ToolStripRejestry.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripRejestry.Name = "ToolStripRejestry"
        Me.ToolStripRejestry.Size = New System.Drawing.Size(640, 26)
        Me.ToolStripRejestry.TabIndex = 0
        '
        'ToolStripBtNewRejestr
        '
        Me.ToolStripBtNewRejestr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtNewRejestr.Image = My.Resources.Resources._New
        Me.ToolStripBtNewRejestr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtNewRejestr.Name = "ToolStripBtNewRejestr"
        Me.ToolStripBtNewRejestr.Size = New System.Drawing.Size(29, 23)
        Me.ToolStripBtNewRejestr.Tag = "NEWREJESTR"
        Me.ToolStripBtNewRejestr.Text = "Dodaj rejestr"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripBtDeleteRejestr
        '
        Me.ToolStripBtDeleteRejestr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtDeleteRejestr.Image = My.Resources.Resources.Delete16
        Me.ToolStripBtDeleteRejestr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtDeleteRejestr.Name = "ToolStripBtDeleteRejestr"
        Me.ToolStripBtDeleteRejestr.Size = New System.Drawing.Size(29, 23)
        Me.ToolStripBtDeleteRejestr.Tag = "DELETEREJESTR"
        Me.ToolStripBtDeleteRejestr.Text = "Usuń"
        '
        'FrmZalacznikRaportuKs
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(654, 697)
        Me.Name = "FrmZalacznikRaportuKs"
        Me.Text = "Załącznik"
        Me.PanelFill.ResumeLayout(false)
        Me.PnlTop.ResumeLayout(false)
        Me.PnlTop.PerformLayout
        Me.PnlFill.ResumeLayout(false)
        Me.Tab.ResumeLayout(false)
        Me.TabKonta.ResumeLayout(false)
        Me.PnlListVKonta.ResumeLayout(false)
        Me.PnlKontaToolBar.ResumeLayout(false)
        Me.PnlKontaToolBar.PerformLayout
        Me.ToolStripKonta.ResumeLayout(false)
        Me.ToolStripKonta.PerformLayout
        Me.TabRejestry.ResumeLayout(false)
        Me.PnlListVRejestry.ResumeLayout(false)
        Me.PnlToolBarRejestry.ResumeLayout(false)
        Me.PnlToolBarRejestry.PerformLayout
        Me.ToolStripRejestry.ResumeLayout(false)
        Me.ToolStripRejestry.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents PnlTop As Panel
    Friend WithEvents ChkAktywny As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CboTypKwoty As ComboBox
    Friend WithEvents TxtTekst As Label
    Friend WithEvents BtTekstStopki As Button
    Friend WithEvents CboRodzaj As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BtTekst As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtTekstStopki As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CboPodzial As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ChkNowaStrona As CheckBox
    Friend WithEvents ChkUkryjNrStrony As CheckBox
    Friend WithEvents ChkUkryjDataWydruku As CheckBox
    Friend WithEvents PnlFill As Panel
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabKonta As TabPage
    Friend WithEvents PnlListVKonta As Panel
    Friend WithEvents ListVKonta As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents PnlKontaToolBar As Panel
    Friend WithEvents ToolStripKonta As ToolStrip
    Friend WithEvents TsBtNewKonto As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TsBtDeleteKonto As ToolStripButton
    Friend WithEvents TabRejestry As TabPage
    Friend WithEvents PnlListVRejestry As Panel
    Friend WithEvents ListVRejestry As ListView
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents PnlToolBarRejestry As Panel
    Friend WithEvents RbRejestryExclude As RadioButton
    Friend WithEvents RbRejestryInclude As RadioButton
    Friend WithEvents RbRejestryAll As RadioButton
    Friend WithEvents ToolStripRejestry As ToolStrip
    Friend WithEvents ToolStripBtNewRejestr As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripBtDeleteRejestr As ToolStripButton
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtNazwaKwoty As TextBox
    Friend WithEvents ChkSumaKwoty As CheckBox
End Class
