<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrZasoby
	Inherits torlerel.frmBaseItem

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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pnl01 As System.Windows.Forms.Panel
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
    Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
    Friend WithEvents ChkPlatnik As System.Windows.Forms.CheckBox
    Friend WithEvents BtWlasciciel As System.Windows.Forms.Button
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents ChkWlasciciel As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypDokumentow As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTekst As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCecha As System.Windows.Forms.CheckBox
    Friend WithEvents CboCecha As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbEmailSendOplatyNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbEmailSendOplatyTak As System.Windows.Forms.RadioButton
    Friend WithEvents ChkEmailSendOplaty As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStatusLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents CboStatusLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrZasoby))
        Me.Pnl01 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbEmailSendOplatyNie = New System.Windows.Forms.RadioButton()
        Me.RbEmailSendOplatyTak = New System.Windows.Forms.RadioButton()
        Me.ChkEmailSendOplaty = New System.Windows.Forms.CheckBox()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ChkCecha = New System.Windows.Forms.CheckBox()
        Me.CboCecha = New System.Windows.Forms.ComboBox()
        Me.ChkTekst = New System.Windows.Forms.CheckBox()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.CboTypDokumentow = New System.Windows.Forms.ComboBox()
        Me.ChkTypDokumentow = New System.Windows.Forms.CheckBox()
        Me.BtWlasciciel = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtWlasciciel = New System.Windows.Forms.Label()
        Me.ChkWlasciciel = New System.Windows.Forms.CheckBox()
        Me.BtPlatnik = New System.Windows.Forms.Button()
        Me.TxtPlatnik = New System.Windows.Forms.Label()
        Me.ChkPlatnik = New System.Windows.Forms.CheckBox()
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.ChkStatusLokalu = New System.Windows.Forms.CheckBox()
        Me.CboStatusLokalu = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.Pnl01.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Pnl01)
        Me.PanelFill.Size = New System.Drawing.Size(681, 390)
        '
        'Pnl01
        '
        Me.Pnl01.Controls.Add(Me.GroupBox1)
        Me.Pnl01.Controls.Add(Me.GBox01)
        Me.Pnl01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl01.Location = New System.Drawing.Point(0, 0)
        Me.Pnl01.Name = "Pnl01"
        Me.Pnl01.Size = New System.Drawing.Size(681, 390)
        Me.Pnl01.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyNie)
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyTak)
        Me.GroupBox1.Controls.Add(Me.ChkEmailSendOplaty)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 312)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(681, 78)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Odbiorcy: e-mail / wydruki"
        '
        'RbEmailSendOplatyNie
        '
        Me.RbEmailSendOplatyNie.AutoSize = True
        Me.RbEmailSendOplatyNie.Location = New System.Drawing.Point(379, 27)
        Me.RbEmailSendOplatyNie.Name = "RbEmailSendOplatyNie"
        Me.RbEmailSendOplatyNie.Size = New System.Drawing.Size(80, 21)
        Me.RbEmailSendOplatyNie.TabIndex = 2
        Me.RbEmailSendOplatyNie.Text = "Wydruki"
        '
        'RbEmailSendOplatyTak
        '
        Me.RbEmailSendOplatyTak.AutoSize = True
        Me.RbEmailSendOplatyTak.Checked = True
        Me.RbEmailSendOplatyTak.Location = New System.Drawing.Point(229, 28)
        Me.RbEmailSendOplatyTak.Name = "RbEmailSendOplatyTak"
        Me.RbEmailSendOplatyTak.Size = New System.Drawing.Size(68, 21)
        Me.RbEmailSendOplatyTak.TabIndex = 1
        Me.RbEmailSendOplatyTak.TabStop = True
        Me.RbEmailSendOplatyTak.Text = "E-mail"
        '
        'ChkEmailSendOplaty
        '
        Me.ChkEmailSendOplaty.AutoSize = True
        Me.ChkEmailSendOplaty.Location = New System.Drawing.Point(29, 28)
        Me.ChkEmailSendOplaty.Name = "ChkEmailSendOplaty"
        Me.ChkEmailSendOplaty.Size = New System.Drawing.Size(87, 21)
        Me.ChkEmailSendOplaty.TabIndex = 0
        Me.ChkEmailSendOplaty.Text = "Odbiorcy"
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkStatusLokalu)
        Me.GBox01.Controls.Add(Me.CboStatusLokalu)
        Me.GBox01.Controls.Add(Me.ChkCecha)
        Me.GBox01.Controls.Add(Me.CboCecha)
        Me.GBox01.Controls.Add(Me.ChkTekst)
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.CboTypDokumentow)
        Me.GBox01.Controls.Add(Me.ChkTypDokumentow)
        Me.GBox01.Controls.Add(Me.BtWlasciciel)
        Me.GBox01.Controls.Add(Me.TxtWlasciciel)
        Me.GBox01.Controls.Add(Me.ChkWlasciciel)
        Me.GBox01.Controls.Add(Me.BtPlatnik)
        Me.GBox01.Controls.Add(Me.TxtPlatnik)
        Me.GBox01.Controls.Add(Me.ChkPlatnik)
        Me.GBox01.Controls.Add(Me.ChkTypLokalu)
        Me.GBox01.Controls.Add(Me.ChkNieruchomosc)
        Me.GBox01.Controls.Add(Me.ChkBudynek)
        Me.GBox01.Controls.Add(Me.ChkOsiedle)
        Me.GBox01.Controls.Add(Me.CboTypLokalu)
        Me.GBox01.Controls.Add(Me.CboNieruchomosc)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.CboOsiedle)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(681, 312)
        Me.GBox01.TabIndex = 16
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Zakres"
        '
        'ChkCecha
        '
        Me.ChkCecha.AutoSize = True
        Me.ChkCecha.Location = New System.Drawing.Point(502, 98)
        Me.ChkCecha.Name = "ChkCecha"
        Me.ChkCecha.Size = New System.Drawing.Size(111, 21)
        Me.ChkCecha.TabIndex = 40
        Me.ChkCecha.Text = "Cecha lokalu"
        '
        'CboCecha
        '
        Me.CboCecha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCecha.Location = New System.Drawing.Point(502, 123)
        Me.CboCecha.Name = "CboCecha"
        Me.CboCecha.Size = New System.Drawing.Size(151, 24)
        Me.CboCecha.TabIndex = 41
        '
        'ChkTekst
        '
        Me.ChkTekst.AutoSize = True
        Me.ChkTekst.Location = New System.Drawing.Point(341, 239)
        Me.ChkTekst.Name = "ChkTekst"
        Me.ChkTekst.Size = New System.Drawing.Size(169, 21)
        Me.ChkTekst.TabIndex = 39
        Me.ChkTekst.Text = "Dołącz istniejący tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.Location = New System.Drawing.Point(341, 264)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(312, 24)
        Me.CboTekst.TabIndex = 36
        '
        'CboTypDokumentow
        '
        Me.CboTypDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentow.Location = New System.Drawing.Point(14, 264)
        Me.CboTypDokumentow.Name = "CboTypDokumentow"
        Me.CboTypDokumentow.Size = New System.Drawing.Size(312, 24)
        Me.CboTypDokumentow.TabIndex = 23
        '
        'ChkTypDokumentow
        '
        Me.ChkTypDokumentow.AutoSize = True
        Me.ChkTypDokumentow.Location = New System.Drawing.Point(14, 239)
        Me.ChkTypDokumentow.Name = "ChkTypDokumentow"
        Me.ChkTypDokumentow.Size = New System.Drawing.Size(195, 21)
        Me.ChkTypDokumentow.TabIndex = 22
        Me.ChkTypDokumentow.Text = "Typ dokumentu naliczenia"
        '
        'BtWlasciciel
        '
        Me.BtWlasciciel.ImageIndex = 0
        Me.BtWlasciciel.ImageList = Me.ImgListBt
        Me.BtWlasciciel.Location = New System.Drawing.Point(624, 195)
        Me.BtWlasciciel.Name = "BtWlasciciel"
        Me.BtWlasciciel.Size = New System.Drawing.Size(29, 27)
        Me.BtWlasciciel.TabIndex = 21
        Me.BtWlasciciel.Tag = "WLASCICIEL"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWlasciciel.Location = New System.Drawing.Point(341, 195)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(278, 23)
        Me.TxtWlasciciel.TabIndex = 20
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkWlasciciel
        '
        Me.ChkWlasciciel.AutoSize = True
        Me.ChkWlasciciel.Location = New System.Drawing.Point(341, 170)
        Me.ChkWlasciciel.Name = "ChkWlasciciel"
        Me.ChkWlasciciel.Size = New System.Drawing.Size(92, 21)
        Me.ChkWlasciciel.TabIndex = 19
        Me.ChkWlasciciel.Text = "Właściciel"
        '
        'BtPlatnik
        '
        Me.BtPlatnik.ImageIndex = 0
        Me.BtPlatnik.ImageList = Me.ImgListBt
        Me.BtPlatnik.Location = New System.Drawing.Point(298, 195)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(28, 27)
        Me.BtPlatnik.TabIndex = 18
        Me.BtPlatnik.Tag = "PLATNIK"
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(14, 195)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(279, 23)
        Me.TxtPlatnik.TabIndex = 17
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkPlatnik
        '
        Me.ChkPlatnik.AutoSize = True
        Me.ChkPlatnik.Location = New System.Drawing.Point(14, 170)
        Me.ChkPlatnik.Name = "ChkPlatnik"
        Me.ChkPlatnik.Size = New System.Drawing.Size(72, 21)
        Me.ChkPlatnik.TabIndex = 16
        Me.ChkPlatnik.Text = "Płatnik"
        '
        'ChkTypLokalu
        '
        Me.ChkTypLokalu.AutoSize = True
        Me.ChkTypLokalu.Location = New System.Drawing.Point(341, 98)
        Me.ChkTypLokalu.Name = "ChkTypLokalu"
        Me.ChkTypLokalu.Size = New System.Drawing.Size(115, 21)
        Me.ChkTypLokalu.TabIndex = 6
        Me.ChkTypLokalu.Text = "Rodzaj lokalu"
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.AutoSize = True
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(14, 98)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(120, 21)
        Me.ChkNieruchomosc.TabIndex = 4
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(341, 29)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(85, 21)
        Me.ChkBudynek.TabIndex = 2
        Me.ChkBudynek.Text = "Budynek"
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.AutoSize = True
        Me.ChkOsiedle.Location = New System.Drawing.Point(14, 29)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(78, 21)
        Me.ChkOsiedle.TabIndex = 0
        Me.ChkOsiedle.Text = "Osiedle"
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(341, 123)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(155, 24)
        Me.CboTypLokalu.TabIndex = 7
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.Location = New System.Drawing.Point(14, 123)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(181, 24)
        Me.CboNieruchomosc.TabIndex = 5
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(341, 54)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(312, 24)
        Me.CboBudynek.TabIndex = 3
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(14, 54)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(312, 24)
        Me.CboOsiedle.TabIndex = 1
        '
        'ChkStatusLokalu
        '
        Me.ChkStatusLokalu.AutoSize = True
        Me.ChkStatusLokalu.Location = New System.Drawing.Point(201, 98)
        Me.ChkStatusLokalu.Name = "ChkStatusLokalu"
        Me.ChkStatusLokalu.Size = New System.Drawing.Size(111, 21)
        Me.ChkStatusLokalu.TabIndex = 42
        Me.ChkStatusLokalu.Text = "Status lokalu"
        '
        'CboStatusLokalu
        '
        Me.CboStatusLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusLokalu.Location = New System.Drawing.Point(201, 123)
        Me.CboStatusLokalu.Name = "CboStatusLokalu"
        Me.CboStatusLokalu.Size = New System.Drawing.Size(125, 24)
        Me.CboStatusLokalu.TabIndex = 43
        '
        'frmFiltrZasoby
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(681, 427)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrZasoby"
        Me.Text = "Filtr zasoby"
        Me.PanelFill.ResumeLayout(False)
        Me.Pnl01.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
