<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnikDlaLokalu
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents LblIlosc As System.Windows.Forms.Label
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents TxtCenaNetto As System.Windows.Forms.TextBox
    Friend WithEvents LblCenaNetto As System.Windows.Forms.Label
    Friend WithEvents TxtWrNetto As System.Windows.Forms.TextBox
    Friend WithEvents LblWrNetto As System.Windows.Forms.Label
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.TextBox
    Friend WithEvents LblWrBrutto As System.Windows.Forms.Label
    Friend WithEvents ChkAkt As System.Windows.Forms.CheckBox
    Friend WithEvents TxtCenaBrutto As System.Windows.Forms.TextBox
    Friend WithEvents CboTypDokumentuCzynszowego As System.Windows.Forms.ComboBox
    Friend WithEvents ChkInnyTypDokumentuCzynszowego As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabKsiegi As System.Windows.Forms.TabPage
    Friend WithEvents GBoxKsiegi As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtCechaZapisu As System.Windows.Forms.Button
    Friend WithEvents TxtCechaZapisu As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaMaNetto As System.Windows.Forms.Button
    Friend WithEvents TxtNrKontaMaNetto As System.Windows.Forms.Label
    Friend WithEvents ChkInneKontoMaNetto As System.Windows.Forms.CheckBox
    Friend WithEvents LblCenaBrutto As Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladnikDlaLokalu))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkInnyTypDokumentuCzynszowego = New System.Windows.Forms.CheckBox()
        Me.CboTypDokumentuCzynszowego = New System.Windows.Forms.ComboBox()
        Me.TxtCenaBrutto = New System.Windows.Forms.TextBox()
        Me.LblCenaBrutto = New System.Windows.Forms.Label()
        Me.ChkAkt = New System.Windows.Forms.CheckBox()
        Me.TxtWrBrutto = New System.Windows.Forms.TextBox()
        Me.LblWrBrutto = New System.Windows.Forms.Label()
        Me.TxtWrNetto = New System.Windows.Forms.TextBox()
        Me.LblWrNetto = New System.Windows.Forms.Label()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
        Me.LblCenaNetto = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.LblIlosc = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabKsiegi = New System.Windows.Forms.TabPage()
        Me.GBoxKsiegi = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtCechaZapisu = New System.Windows.Forms.Button()
        Me.TxtCechaZapisu = New System.Windows.Forms.Label()
        Me.BtNrKontaMaNetto = New System.Windows.Forms.Button()
        Me.TxtNrKontaMaNetto = New System.Windows.Forms.Label()
        Me.ChkInneKontoMaNetto = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabKsiegi.SuspendLayout()
        Me.GBoxKsiegi.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(680, 329)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkInnyTypDokumentuCzynszowego)
        Me.GBox.Controls.Add(Me.CboTypDokumentuCzynszowego)
        Me.GBox.Controls.Add(Me.TxtCenaBrutto)
        Me.GBox.Controls.Add(Me.LblCenaBrutto)
        Me.GBox.Controls.Add(Me.ChkAkt)
        Me.GBox.Controls.Add(Me.TxtWrBrutto)
        Me.GBox.Controls.Add(Me.LblWrBrutto)
        Me.GBox.Controls.Add(Me.TxtWrNetto)
        Me.GBox.Controls.Add(Me.LblWrNetto)
        Me.GBox.Controls.Add(Me.CboStawkaVat)
        Me.GBox.Controls.Add(Me.LblStawkaVat)
        Me.GBox.Controls.Add(Me.TxtCenaNetto)
        Me.GBox.Controls.Add(Me.LblCenaNetto)
        Me.GBox.Controls.Add(Me.CboJm)
        Me.GBox.Controls.Add(Me.LblJm)
        Me.GBox.Controls.Add(Me.TxtIlosc)
        Me.GBox.Controls.Add(Me.LblIlosc)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(3, 3)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(666, 294)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'ChkInnyTypDokumentuCzynszowego
        '
        Me.ChkInnyTypDokumentuCzynszowego.Location = New System.Drawing.Point(24, 208)
        Me.ChkInnyTypDokumentuCzynszowego.Name = "ChkInnyTypDokumentuCzynszowego"
        Me.ChkInnyTypDokumentuCzynszowego.Size = New System.Drawing.Size(619, 22)
        Me.ChkInnyTypDokumentuCzynszowego.TabIndex = 22
        Me.ChkInnyTypDokumentuCzynszowego.Text = "Dla tego składnika generuj inny rodzaj dokumentu naliczenia niż domyślny dla lokal" &
    "u"
        '
        'CboTypDokumentuCzynszowego
        '
        Me.CboTypDokumentuCzynszowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuCzynszowego.Location = New System.Drawing.Point(24, 236)
        Me.CboTypDokumentuCzynszowego.Name = "CboTypDokumentuCzynszowego"
        Me.CboTypDokumentuCzynszowego.Size = New System.Drawing.Size(619, 24)
        Me.CboTypDokumentuCzynszowego.TabIndex = 21
        '
        'TxtCenaBrutto
        '
        Me.TxtCenaBrutto.Location = New System.Drawing.Point(523, 106)
        Me.TxtCenaBrutto.MaxLength = 12
        Me.TxtCenaBrutto.Name = "TxtCenaBrutto"
        Me.TxtCenaBrutto.Size = New System.Drawing.Size(120, 22)
        Me.TxtCenaBrutto.TabIndex = 19
        Me.TxtCenaBrutto.Text = "0,00"
        Me.TxtCenaBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCenaBrutto
        '
        Me.LblCenaBrutto.Location = New System.Drawing.Point(523, 88)
        Me.LblCenaBrutto.Name = "LblCenaBrutto"
        Me.LblCenaBrutto.Size = New System.Drawing.Size(120, 18)
        Me.LblCenaBrutto.TabIndex = 18
        Me.LblCenaBrutto.Text = "Cena brutto"
        Me.LblCenaBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkAkt
        '
        Me.ChkAkt.Location = New System.Drawing.Point(24, 157)
        Me.ChkAkt.Name = "ChkAkt"
        Me.ChkAkt.Size = New System.Drawing.Size(125, 28)
        Me.ChkAkt.TabIndex = 16
        Me.ChkAkt.Text = "Aktywny"
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.Enabled = False
        Me.TxtWrBrutto.Location = New System.Drawing.Point(523, 162)
        Me.TxtWrBrutto.MaxLength = 12
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(120, 22)
        Me.TxtWrBrutto.TabIndex = 15
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWrBrutto
        '
        Me.LblWrBrutto.Location = New System.Drawing.Point(523, 143)
        Me.LblWrBrutto.Name = "LblWrBrutto"
        Me.LblWrBrutto.Size = New System.Drawing.Size(120, 19)
        Me.LblWrBrutto.TabIndex = 14
        Me.LblWrBrutto.Text = "Wartość brutto"
        Me.LblWrBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrNetto
        '
        Me.TxtWrNetto.Enabled = False
        Me.TxtWrNetto.Location = New System.Drawing.Point(274, 162)
        Me.TxtWrNetto.MaxLength = 12
        Me.TxtWrNetto.Name = "TxtWrNetto"
        Me.TxtWrNetto.Size = New System.Drawing.Size(120, 22)
        Me.TxtWrNetto.TabIndex = 11
        Me.TxtWrNetto.Text = "0,00"
        Me.TxtWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWrNetto
        '
        Me.LblWrNetto.Location = New System.Drawing.Point(274, 143)
        Me.LblWrNetto.Name = "LblWrNetto"
        Me.LblWrNetto.Size = New System.Drawing.Size(120, 19)
        Me.LblWrNetto.TabIndex = 10
        Me.LblWrNetto.Text = "Wartość netto"
        Me.LblWrNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(408, 106)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(101, 24)
        Me.CboStawkaVat.TabIndex = 9
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(408, 88)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(120, 18)
        Me.LblStawkaVat.TabIndex = 8
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'TxtCenaNetto
        '
        Me.TxtCenaNetto.Location = New System.Drawing.Point(274, 106)
        Me.TxtCenaNetto.MaxLength = 12
        Me.TxtCenaNetto.Name = "TxtCenaNetto"
        Me.TxtCenaNetto.Size = New System.Drawing.Size(120, 22)
        Me.TxtCenaNetto.TabIndex = 7
        Me.TxtCenaNetto.Text = "0,00"
        Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCenaNetto
        '
        Me.LblCenaNetto.Location = New System.Drawing.Point(274, 88)
        Me.LblCenaNetto.Name = "LblCenaNetto"
        Me.LblCenaNetto.Size = New System.Drawing.Size(120, 18)
        Me.LblCenaNetto.TabIndex = 6
        Me.LblCenaNetto.Text = "Cena netto"
        Me.LblCenaNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.TxtNazwa.Size = New System.Drawing.Size(619, 23)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(24, 28)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 18)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Składnik"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabKsiegi)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(680, 329)
        Me.Tab.TabIndex = 1
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBox)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(672, 300)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabKsiegi
        '
        Me.TabKsiegi.Controls.Add(Me.GBoxKsiegi)
        Me.TabKsiegi.Location = New System.Drawing.Point(4, 25)
        Me.TabKsiegi.Name = "TabKsiegi"
        Me.TabKsiegi.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKsiegi.Size = New System.Drawing.Size(672, 300)
        Me.TabKsiegi.TabIndex = 1
        Me.TabKsiegi.Text = "Księgowość"
        Me.TabKsiegi.UseVisualStyleBackColor = True
        '
        'GBoxKsiegi
        '
        Me.GBoxKsiegi.Controls.Add(Me.Label2)
        Me.GBoxKsiegi.Controls.Add(Me.BtCechaZapisu)
        Me.GBoxKsiegi.Controls.Add(Me.TxtCechaZapisu)
        Me.GBoxKsiegi.Controls.Add(Me.BtNrKontaMaNetto)
        Me.GBoxKsiegi.Controls.Add(Me.TxtNrKontaMaNetto)
        Me.GBoxKsiegi.Controls.Add(Me.ChkInneKontoMaNetto)
        Me.GBoxKsiegi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKsiegi.Location = New System.Drawing.Point(3, 3)
        Me.GBoxKsiegi.Name = "GBoxKsiegi"
        Me.GBoxKsiegi.Size = New System.Drawing.Size(666, 294)
        Me.GBoxKsiegi.TabIndex = 0
        Me.GBoxKsiegi.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Cecha zapisu księgowego"
        '
        'BtCechaZapisu
        '
        Me.BtCechaZapisu.ImageIndex = 0
        Me.BtCechaZapisu.ImageList = Me.ImgListBt
        Me.BtCechaZapisu.Location = New System.Drawing.Point(619, 118)
        Me.BtCechaZapisu.Name = "BtCechaZapisu"
        Me.BtCechaZapisu.Size = New System.Drawing.Size(24, 23)
        Me.BtCechaZapisu.TabIndex = 33
        '
        'TxtCechaZapisu
        '
        Me.TxtCechaZapisu.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCechaZapisu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtCechaZapisu.Location = New System.Drawing.Point(24, 118)
        Me.TxtCechaZapisu.Name = "TxtCechaZapisu"
        Me.TxtCechaZapisu.Size = New System.Drawing.Size(591, 23)
        Me.TxtCechaZapisu.TabIndex = 32
        Me.TxtCechaZapisu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaMaNetto
        '
        Me.BtNrKontaMaNetto.ImageIndex = 0
        Me.BtNrKontaMaNetto.ImageList = Me.ImgListBt
        Me.BtNrKontaMaNetto.Location = New System.Drawing.Point(619, 53)
        Me.BtNrKontaMaNetto.Name = "BtNrKontaMaNetto"
        Me.BtNrKontaMaNetto.Size = New System.Drawing.Size(24, 23)
        Me.BtNrKontaMaNetto.TabIndex = 31
        '
        'TxtNrKontaMaNetto
        '
        Me.TxtNrKontaMaNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaMaNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNrKontaMaNetto.Location = New System.Drawing.Point(24, 53)
        Me.TxtNrKontaMaNetto.Name = "TxtNrKontaMaNetto"
        Me.TxtNrKontaMaNetto.Size = New System.Drawing.Size(591, 23)
        Me.TxtNrKontaMaNetto.TabIndex = 30
        Me.TxtNrKontaMaNetto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkInneKontoMaNetto
        '
        Me.ChkInneKontoMaNetto.Location = New System.Drawing.Point(24, 28)
        Me.ChkInneKontoMaNetto.Name = "ChkInneKontoMaNetto"
        Me.ChkInneKontoMaNetto.Size = New System.Drawing.Size(619, 22)
        Me.ChkInneKontoMaNetto.TabIndex = 29
        Me.ChkInneKontoMaNetto.Text = "Ten składnik lokalu księguj na inne konto 7XX niż domyślne"
        '
        'frmSkladnikDlaLokalu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(680, 366)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSkladnikDlaLokalu"
        Me.Text = "Składnik dla lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabKsiegi.ResumeLayout(False)
        Me.GBoxKsiegi.ResumeLayout(False)
        Me.GBoxKsiegi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
