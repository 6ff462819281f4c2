<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrCzlonkowie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrCzlonkowie))
        Me.PnlMain = New System.Windows.Forms.Panel
        Me.PnlBudynek = New System.Windows.Forms.Panel
        Me.GBoxBudynek = New System.Windows.Forms.GroupBox
        Me.CboBudynek = New System.Windows.Forms.ComboBox
        Me.ChkBudynek = New System.Windows.Forms.CheckBox
        Me.PnlStatusMain = New System.Windows.Forms.Panel
        Me.PnlStatus = New System.Windows.Forms.Panel
        Me.GBoxStatus = New System.Windows.Forms.GroupBox
        Me.DtDataPrzyjeciaDo = New PVDtPicker
        Me.DtDataPrzyjeciaOd = New PVDtPicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblOkresDo = New System.Windows.Forms.Label
        Me.DtDataSkresleniaDo = New PVDtPicker
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.ChkDataPrzyjecia = New System.Windows.Forms.CheckBox
        Me.ChkSkreslony = New System.Windows.Forms.CheckBox
        Me.DtDataSkresleniaOd = New PVDtPicker
        Me.ChkDataSkreslenia = New System.Windows.Forms.CheckBox
        Me.PnlRodzajCzlonka = New System.Windows.Forms.Panel
        Me.GBoxRodzajCzlonka = New System.Windows.Forms.GroupBox
        Me.TxtNumer = New System.Windows.Forms.TextBox
        Me.ChkNumer = New System.Windows.Forms.CheckBox
        Me.CboRodzajCzlonka = New System.Windows.Forms.ComboBox
        Me.ChkRodzajCzlonka = New System.Windows.Forms.CheckBox
        Me.PnlNazwaNumer = New System.Windows.Forms.Panel
        Me.GBoxNazwaNumer = New System.Windows.Forms.GroupBox
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.ChkNazwa = New System.Windows.Forms.CheckBox
        Me.ChkCzynny = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlBudynek.SuspendLayout()
        Me.GBoxBudynek.SuspendLayout()
        Me.PnlStatusMain.SuspendLayout()
        Me.PnlStatus.SuspendLayout()
        Me.GBoxStatus.SuspendLayout()
        Me.PnlRodzajCzlonka.SuspendLayout()
        Me.GBoxRodzajCzlonka.SuspendLayout()
        Me.PnlNazwaNumer.SuspendLayout()
        Me.GBoxNazwaNumer.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(455, 542)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlBudynek)
        Me.PnlMain.Controls.Add(Me.PnlStatusMain)
        Me.PnlMain.Controls.Add(Me.PnlRodzajCzlonka)
        Me.PnlMain.Controls.Add(Me.PnlNazwaNumer)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(455, 542)
        Me.PnlMain.TabIndex = 0
        '
        'PnlBudynek
        '
        Me.PnlBudynek.Controls.Add(Me.GBoxBudynek)
        Me.PnlBudynek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBudynek.Location = New System.Drawing.Point(0, 412)
        Me.PnlBudynek.Name = "PnlBudynek"
        Me.PnlBudynek.Size = New System.Drawing.Size(455, 130)
        Me.PnlBudynek.TabIndex = 16
        '
        'GBoxBudynek
        '
        Me.GBoxBudynek.Controls.Add(Me.CboBudynek)
        Me.GBoxBudynek.Controls.Add(Me.ChkBudynek)
        Me.GBoxBudynek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBudynek.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBudynek.Name = "GBoxBudynek"
        Me.GBoxBudynek.Size = New System.Drawing.Size(455, 130)
        Me.GBoxBudynek.TabIndex = 11
        Me.GBoxBudynek.TabStop = False
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(29, 51)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(406, 24)
        Me.CboBudynek.TabIndex = 1
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(29, 27)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(85, 21)
        Me.ChkBudynek.TabIndex = 0
        Me.ChkBudynek.Text = "Budynek"
        '
        'PnlStatusMain
        '
        Me.PnlStatusMain.Controls.Add(Me.PnlStatus)
        Me.PnlStatusMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlStatusMain.Location = New System.Drawing.Point(0, 216)
        Me.PnlStatusMain.Name = "PnlStatusMain"
        Me.PnlStatusMain.Size = New System.Drawing.Size(455, 196)
        Me.PnlStatusMain.TabIndex = 15
        '
        'PnlStatus
        '
        Me.PnlStatus.Controls.Add(Me.GBoxStatus)
        Me.PnlStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlStatus.Location = New System.Drawing.Point(0, 0)
        Me.PnlStatus.Name = "PnlStatus"
        Me.PnlStatus.Size = New System.Drawing.Size(455, 196)
        Me.PnlStatus.TabIndex = 0
        '
        'GBoxStatus
        '
        Me.GBoxStatus.Controls.Add(Me.ChkCzynny)
        Me.GBoxStatus.Controls.Add(Me.DtDataPrzyjeciaDo)
        Me.GBoxStatus.Controls.Add(Me.DtDataPrzyjeciaOd)
        Me.GBoxStatus.Controls.Add(Me.Label1)
        Me.GBoxStatus.Controls.Add(Me.LblOkresDo)
        Me.GBoxStatus.Controls.Add(Me.DtDataSkresleniaDo)
        Me.GBoxStatus.Controls.Add(Me.LblDataDo)
        Me.GBoxStatus.Controls.Add(Me.ChkDataPrzyjecia)
        Me.GBoxStatus.Controls.Add(Me.ChkSkreslony)
        Me.GBoxStatus.Controls.Add(Me.DtDataSkresleniaOd)
        Me.GBoxStatus.Controls.Add(Me.ChkDataSkreslenia)
        Me.GBoxStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxStatus.Location = New System.Drawing.Point(0, 0)
        Me.GBoxStatus.Name = "GBoxStatus"
        Me.GBoxStatus.Size = New System.Drawing.Size(455, 196)
        Me.GBoxStatus.TabIndex = 11
        Me.GBoxStatus.TabStop = False
        Me.GBoxStatus.Text = "Status"
        '
        'DtDataPrzyjeciaDo
        '
        Me.DtDataPrzyjeciaDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataPrzyjeciaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataPrzyjeciaDo.Location = New System.Drawing.Point(29, 154)
        Me.DtDataPrzyjeciaDo.Name = "DtDataPrzyjeciaDo"
        Me.DtDataPrzyjeciaDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataPrzyjeciaDo.TabIndex = 7
        Me.DtDataPrzyjeciaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataPrzyjeciaOd
        '
        Me.DtDataPrzyjeciaOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataPrzyjeciaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataPrzyjeciaOd.Location = New System.Drawing.Point(29, 85)
        Me.DtDataPrzyjeciaOd.Name = "DtDataPrzyjeciaOd"
        Me.DtDataPrzyjeciaOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataPrzyjeciaOd.TabIndex = 6
        Me.DtDataPrzyjeciaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Data przyjęcia"
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(29, 131)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(105, 18)
        Me.LblOkresDo.TabIndex = 2
        Me.LblOkresDo.Text = "Do:"
        Me.LblOkresDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataSkresleniaDo
        '
        Me.DtDataSkresleniaDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSkresleniaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSkresleniaDo.Location = New System.Drawing.Point(244, 154)
        Me.DtDataSkresleniaDo.Name = "DtDataSkresleniaDo"
        Me.DtDataSkresleniaDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataSkresleniaDo.TabIndex = 4
        Me.DtDataSkresleniaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(244, 131)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(105, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataPrzyjecia
        '
        Me.ChkDataPrzyjecia.Enabled = False
        Me.ChkDataPrzyjecia.Location = New System.Drawing.Point(29, 62)
        Me.ChkDataPrzyjecia.Name = "ChkDataPrzyjecia"
        Me.ChkDataPrzyjecia.Size = New System.Drawing.Size(120, 18)
        Me.ChkDataPrzyjecia.TabIndex = 0
        Me.ChkDataPrzyjecia.Text = "Od:"
        '
        'ChkSkreslony
        '
        Me.ChkSkreslony.AutoSize = True
        Me.ChkSkreslony.Location = New System.Drawing.Point(244, 28)
        Me.ChkSkreslony.Name = "ChkSkreslony"
        Me.ChkSkreslony.Size = New System.Drawing.Size(92, 21)
        Me.ChkSkreslony.TabIndex = 0
        Me.ChkSkreslony.Text = "Skreślony"
        '
        'DtDataSkresleniaOd
        '
        Me.DtDataSkresleniaOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSkresleniaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSkresleniaOd.Location = New System.Drawing.Point(244, 85)
        Me.DtDataSkresleniaOd.Name = "DtDataSkresleniaOd"
        Me.DtDataSkresleniaOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataSkresleniaOd.TabIndex = 3
        Me.DtDataSkresleniaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkDataSkreslenia
        '
        Me.ChkDataSkreslenia.Location = New System.Drawing.Point(244, 62)
        Me.ChkDataSkreslenia.Name = "ChkDataSkreslenia"
        Me.ChkDataSkreslenia.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataSkreslenia.TabIndex = 0
        Me.ChkDataSkreslenia.Text = "Od:"
        '
        'PnlRodzajCzlonka
        '
        Me.PnlRodzajCzlonka.Controls.Add(Me.GBoxRodzajCzlonka)
        Me.PnlRodzajCzlonka.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlRodzajCzlonka.Location = New System.Drawing.Point(0, 107)
        Me.PnlRodzajCzlonka.Name = "PnlRodzajCzlonka"
        Me.PnlRodzajCzlonka.Size = New System.Drawing.Size(455, 109)
        Me.PnlRodzajCzlonka.TabIndex = 14
        '
        'GBoxRodzajCzlonka
        '
        Me.GBoxRodzajCzlonka.Controls.Add(Me.TxtNumer)
        Me.GBoxRodzajCzlonka.Controls.Add(Me.ChkNumer)
        Me.GBoxRodzajCzlonka.Controls.Add(Me.CboRodzajCzlonka)
        Me.GBoxRodzajCzlonka.Controls.Add(Me.ChkRodzajCzlonka)
        Me.GBoxRodzajCzlonka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRodzajCzlonka.Location = New System.Drawing.Point(0, 0)
        Me.GBoxRodzajCzlonka.Name = "GBoxRodzajCzlonka"
        Me.GBoxRodzajCzlonka.Size = New System.Drawing.Size(455, 109)
        Me.GBoxRodzajCzlonka.TabIndex = 10
        Me.GBoxRodzajCzlonka.TabStop = False
        '
        'TxtNumer
        '
        Me.TxtNumer.Location = New System.Drawing.Point(244, 51)
        Me.TxtNumer.MaxLength = 50
        Me.TxtNumer.Name = "TxtNumer"
        Me.TxtNumer.Size = New System.Drawing.Size(191, 22)
        Me.TxtNumer.TabIndex = 3
        '
        'ChkNumer
        '
        Me.ChkNumer.AutoSize = True
        Me.ChkNumer.Location = New System.Drawing.Point(244, 24)
        Me.ChkNumer.Name = "ChkNumer"
        Me.ChkNumer.Size = New System.Drawing.Size(72, 21)
        Me.ChkNumer.TabIndex = 2
        Me.ChkNumer.Text = "Numer"
        '
        'CboRodzajCzlonka
        '
        Me.CboRodzajCzlonka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajCzlonka.Location = New System.Drawing.Point(29, 51)
        Me.CboRodzajCzlonka.Name = "CboRodzajCzlonka"
        Me.CboRodzajCzlonka.Size = New System.Drawing.Size(189, 24)
        Me.CboRodzajCzlonka.TabIndex = 1
        '
        'ChkRodzajCzlonka
        '
        Me.ChkRodzajCzlonka.AutoSize = True
        Me.ChkRodzajCzlonka.Location = New System.Drawing.Point(29, 27)
        Me.ChkRodzajCzlonka.Name = "ChkRodzajCzlonka"
        Me.ChkRodzajCzlonka.Size = New System.Drawing.Size(126, 21)
        Me.ChkRodzajCzlonka.TabIndex = 0
        Me.ChkRodzajCzlonka.Text = "Rodzaj członka"
        '
        'PnlNazwaNumer
        '
        Me.PnlNazwaNumer.Controls.Add(Me.GBoxNazwaNumer)
        Me.PnlNazwaNumer.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlNazwaNumer.Location = New System.Drawing.Point(0, 0)
        Me.PnlNazwaNumer.Name = "PnlNazwaNumer"
        Me.PnlNazwaNumer.Size = New System.Drawing.Size(455, 107)
        Me.PnlNazwaNumer.TabIndex = 13
        '
        'GBoxNazwaNumer
        '
        Me.GBoxNazwaNumer.Controls.Add(Me.TxtNazwa)
        Me.GBoxNazwaNumer.Controls.Add(Me.ChkNazwa)
        Me.GBoxNazwaNumer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxNazwaNumer.Location = New System.Drawing.Point(0, 0)
        Me.GBoxNazwaNumer.Name = "GBoxNazwaNumer"
        Me.GBoxNazwaNumer.Size = New System.Drawing.Size(455, 107)
        Me.GBoxNazwaNumer.TabIndex = 12
        Me.GBoxNazwaNumer.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(29, 54)
        Me.TxtNazwa.MaxLength = 100
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(406, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'ChkNazwa
        '
        Me.ChkNazwa.AutoSize = True
        Me.ChkNazwa.Location = New System.Drawing.Point(29, 27)
        Me.ChkNazwa.Name = "ChkNazwa"
        Me.ChkNazwa.Size = New System.Drawing.Size(147, 21)
        Me.ChkNazwa.TabIndex = 0
        Me.ChkNazwa.Text = "Nazwisko / Nazwa "
        '
        'ChkCzynny
        '
        Me.ChkCzynny.AutoSize = True
        Me.ChkCzynny.Location = New System.Drawing.Point(359, 29)
        Me.ChkCzynny.Name = "ChkCzynny"
        Me.ChkCzynny.Size = New System.Drawing.Size(76, 21)
        Me.ChkCzynny.TabIndex = 8
        Me.ChkCzynny.Text = "Czynny"
        '
        'frmFiltrCzlonkowie
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(455, 579)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrCzlonkowie"
        Me.Text = "Członkowie - kryteria przeglądania"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlBudynek.ResumeLayout(False)
        Me.GBoxBudynek.ResumeLayout(False)
        Me.GBoxBudynek.PerformLayout()
        Me.PnlStatusMain.ResumeLayout(False)
        Me.PnlStatus.ResumeLayout(False)
        Me.GBoxStatus.ResumeLayout(False)
        Me.GBoxStatus.PerformLayout()
        Me.PnlRodzajCzlonka.ResumeLayout(False)
        Me.GBoxRodzajCzlonka.ResumeLayout(False)
        Me.GBoxRodzajCzlonka.PerformLayout()
        Me.PnlNazwaNumer.ResumeLayout(False)
        Me.GBoxNazwaNumer.ResumeLayout(False)
        Me.GBoxNazwaNumer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents DtDataSkresleniaDo As PVDtPicker
    Friend WithEvents DtDataSkresleniaOd As PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkDataSkreslenia As System.Windows.Forms.CheckBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents ChkDataPrzyjecia As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxRodzajCzlonka As System.Windows.Forms.GroupBox
    Friend WithEvents CboRodzajCzlonka As System.Windows.Forms.ComboBox
    Friend WithEvents ChkRodzajCzlonka As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxStatus As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSkreslony As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxNazwaNumer As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNumer As System.Windows.Forms.TextBox
    Friend WithEvents ChkNumer As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkNazwa As System.Windows.Forms.CheckBox
    Friend WithEvents PnlRodzajCzlonka As System.Windows.Forms.Panel
    Friend WithEvents PnlNazwaNumer As System.Windows.Forms.Panel
    Friend WithEvents PnlStatusMain As System.Windows.Forms.Panel
    Friend WithEvents PnlStatus As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataPrzyjeciaDo As PVDtPicker
    Friend WithEvents DtDataPrzyjeciaOd As PVDtPicker
    Friend WithEvents PnlBudynek As System.Windows.Forms.Panel
    Friend WithEvents GBoxBudynek As System.Windows.Forms.GroupBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCzynny As System.Windows.Forms.CheckBox
End Class
