<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNaliczanie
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNaliczanie))
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.ChkNaliczeniaCzesciowe = New System.Windows.Forms.CheckBox
        Me.ChkLokal = New System.Windows.Forms.CheckBox
        Me.CboLokal = New System.Windows.Forms.ComboBox
        Me.ChkTypDokumentuCzynszowego = New System.Windows.Forms.CheckBox
        Me.CboTypDokumentuCzynszowego = New System.Windows.Forms.ComboBox
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox
        Me.ChkBudynek = New System.Windows.Forms.CheckBox
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox
        Me.CboBudynek = New System.Windows.Forms.ComboBox
        Me.CboOsiedle = New System.Windows.Forms.ComboBox
        Me.GBoxNaglowek = New System.Windows.Forms.GroupBox
        Me.DtDotyczyOkrDo = New torlerel.PVDtPicker
        Me.LblDataOdDo = New System.Windows.Forms.Label
        Me.DtDotyczyOkrOd = New torlerel.PVDtPicker
        Me.LblDataZdarzenia = New System.Windows.Forms.Label
        Me.DtDataZdarzenia = New torlerel.PVDtPicker
        Me.BtGeneruj = New System.Windows.Forms.Button
        Me.ChkTerminPlatnosci = New System.Windows.Forms.CheckBox
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.ChkShowDokumenty = New System.Windows.Forms.CheckBox
        Me.BtTekst = New System.Windows.Forms.Button
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTekst = New System.Windows.Forms.Label
        Me.CboTekst = New System.Windows.Forms.ComboBox
        Me.LstBoxZestawSkladnikow = New System.Windows.Forms.CheckedListBox
        Me.ChkZestawSkladnikow = New System.Windows.Forms.CheckBox
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.ChkOkresFa = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxNaglowek.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxNaglowek)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(655, 614)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkNaliczeniaCzesciowe)
        Me.GBox01.Controls.Add(Me.ChkLokal)
        Me.GBox01.Controls.Add(Me.CboLokal)
        Me.GBox01.Controls.Add(Me.ChkTypDokumentuCzynszowego)
        Me.GBox01.Controls.Add(Me.CboTypDokumentuCzynszowego)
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
        Me.GBox01.Size = New System.Drawing.Size(655, 244)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Zakres"
        '
        'ChkNaliczeniaCzesciowe
        '
        Me.ChkNaliczeniaCzesciowe.Location = New System.Drawing.Point(14, 211)
        Me.ChkNaliczeniaCzesciowe.Name = "ChkNaliczeniaCzesciowe"
        Me.ChkNaliczeniaCzesciowe.Size = New System.Drawing.Size(621, 27)
        Me.ChkNaliczeniaCzesciowe.TabIndex = 10
        Me.ChkNaliczeniaCzesciowe.Text = "Dla lokali ze zmianą właściciela opłaty nalicz proporcjonalnie "
        '
        'ChkLokal
        '
        Me.ChkLokal.Location = New System.Drawing.Point(334, 88)
        Me.ChkLokal.Name = "ChkLokal"
        Me.ChkLokal.Size = New System.Drawing.Size(249, 23)
        Me.ChkLokal.TabIndex = 10
        Me.ChkLokal.Text = "Lokal"
        '
        'CboLokal
        '
        Me.CboLokal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLokal.Location = New System.Drawing.Point(334, 111)
        Me.CboLokal.Name = "CboLokal"
        Me.CboLokal.Size = New System.Drawing.Size(301, 24)
        Me.CboLokal.TabIndex = 11
        '
        'ChkTypDokumentuCzynszowego
        '
        Me.ChkTypDokumentuCzynszowego.Location = New System.Drawing.Point(334, 143)
        Me.ChkTypDokumentuCzynszowego.Name = "ChkTypDokumentuCzynszowego"
        Me.ChkTypDokumentuCzynszowego.Size = New System.Drawing.Size(297, 23)
        Me.ChkTypDokumentuCzynszowego.TabIndex = 8
        Me.ChkTypDokumentuCzynszowego.Text = "Typ dokumentu czynszowego"
        '
        'CboTypDokumentuCzynszowego
        '
        Me.CboTypDokumentuCzynszowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuCzynszowego.Location = New System.Drawing.Point(334, 166)
        Me.CboTypDokumentuCzynszowego.Name = "CboTypDokumentuCzynszowego"
        Me.CboTypDokumentuCzynszowego.Size = New System.Drawing.Size(301, 24)
        Me.CboTypDokumentuCzynszowego.TabIndex = 9
        '
        'ChkTypLokalu
        '
        Me.ChkTypLokalu.Location = New System.Drawing.Point(14, 143)
        Me.ChkTypLokalu.Name = "ChkTypLokalu"
        Me.ChkTypLokalu.Size = New System.Drawing.Size(226, 23)
        Me.ChkTypLokalu.TabIndex = 6
        Me.ChkTypLokalu.Text = "Rodzaj lokalu"
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(14, 88)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(226, 23)
        Me.ChkNieruchomosc.TabIndex = 4
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        '
        'ChkBudynek
        '
        Me.ChkBudynek.Location = New System.Drawing.Point(334, 23)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(249, 23)
        Me.ChkBudynek.TabIndex = 2
        Me.ChkBudynek.Text = "Budynek"
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.Location = New System.Drawing.Point(14, 23)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(226, 23)
        Me.ChkOsiedle.TabIndex = 0
        Me.ChkOsiedle.Text = "Osiedle"
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(14, 166)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(298, 24)
        Me.CboTypLokalu.TabIndex = 7
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.Location = New System.Drawing.Point(14, 111)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(298, 24)
        Me.CboNieruchomosc.TabIndex = 5
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(334, 46)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(301, 24)
        Me.CboBudynek.TabIndex = 3
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(14, 46)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(298, 24)
        Me.CboOsiedle.TabIndex = 1
        '
        'GBoxNaglowek
        '
        Me.GBoxNaglowek.Controls.Add(Me.ChkOkresFa)
        Me.GBoxNaglowek.Controls.Add(Me.DtDotyczyOkrDo)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataOdDo)
        Me.GBoxNaglowek.Controls.Add(Me.DtDotyczyOkrOd)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataZdarzenia)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataZdarzenia)
        Me.GBoxNaglowek.Controls.Add(Me.BtGeneruj)
        Me.GBoxNaglowek.Controls.Add(Me.ChkTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.ChkShowDokumenty)
        Me.GBoxNaglowek.Controls.Add(Me.BtTekst)
        Me.GBoxNaglowek.Controls.Add(Me.LblTekst)
        Me.GBoxNaglowek.Controls.Add(Me.CboTekst)
        Me.GBoxNaglowek.Controls.Add(Me.LstBoxZestawSkladnikow)
        Me.GBoxNaglowek.Controls.Add(Me.ChkZestawSkladnikow)
        Me.GBoxNaglowek.Controls.Add(Me.LblTresc)
        Me.GBoxNaglowek.Controls.Add(Me.TxtTresc)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.LblOkres)
        Me.GBoxNaglowek.Controls.Add(Me.CboOkres)
        Me.GBoxNaglowek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxNaglowek.Location = New System.Drawing.Point(0, 244)
        Me.GBoxNaglowek.Name = "GBoxNaglowek"
        Me.GBoxNaglowek.Size = New System.Drawing.Size(655, 370)
        Me.GBoxNaglowek.TabIndex = 103
        Me.GBoxNaglowek.TabStop = False
        '
        'DtDotyczyOkrDo
        '
        Me.DtDotyczyOkrDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDotyczyOkrDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDotyczyOkrDo.Location = New System.Drawing.Point(207, 85)
        Me.DtDotyczyOkrDo.Name = "DtDotyczyOkrDo"
        Me.DtDotyczyOkrDo.Size = New System.Drawing.Size(99, 22)
        Me.DtDotyczyOkrDo.TabIndex = 39
        Me.DtDotyczyOkrDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOdDo
        '
        Me.LblDataOdDo.AutoSize = True
        Me.LblDataOdDo.Location = New System.Drawing.Point(105, 64)
        Me.LblDataOdDo.Name = "LblDataOdDo"
        Me.LblDataOdDo.Size = New System.Drawing.Size(147, 16)
        Me.LblDataOdDo.TabIndex = 43
        Me.LblDataOdDo.Text = "Dotyczy okresu od - do:"
        '
        'DtDotyczyOkrOd
        '
        Me.DtDotyczyOkrOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDotyczyOkrOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDotyczyOkrOd.Location = New System.Drawing.Point(105, 85)
        Me.DtDotyczyOkrOd.Name = "DtDotyczyOkrOd"
        Me.DtDotyczyOkrOd.Size = New System.Drawing.Size(99, 22)
        Me.DtDotyczyOkrOd.TabIndex = 38
        Me.DtDotyczyOkrOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(207, 16)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(99, 14)
        Me.LblDataZdarzenia.TabIndex = 41
        Me.LblDataZdarzenia.Text = "Data zdarz."
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(207, 37)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(99, 22)
        Me.DtDataZdarzenia.TabIndex = 40
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'BtGeneruj
        '
        Me.BtGeneruj.Location = New System.Drawing.Point(468, 321)
        Me.BtGeneruj.Name = "BtGeneruj"
        Me.BtGeneruj.Size = New System.Drawing.Size(166, 27)
        Me.BtGeneruj.TabIndex = 46
        Me.BtGeneruj.Text = "Generuj dokumenty"
        Me.BtGeneruj.UseVisualStyleBackColor = True
        '
        'ChkTerminPlatnosci
        '
        Me.ChkTerminPlatnosci.AutoSize = True
        Me.ChkTerminPlatnosci.Location = New System.Drawing.Point(334, 15)
        Me.ChkTerminPlatnosci.Name = "ChkTerminPlatnosci"
        Me.ChkTerminPlatnosci.Size = New System.Drawing.Size(238, 20)
        Me.ChkTerminPlatnosci.TabIndex = 38
        Me.ChkTerminPlatnosci.Text = "Termin płatności inny niż domyślny"
        Me.ChkTerminPlatnosci.UseVisualStyleBackColor = True
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(334, 37)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(109, 22)
        Me.DtTerminPlatnosci.TabIndex = 37
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkShowDokumenty
        '
        Me.ChkShowDokumenty.Location = New System.Drawing.Point(14, 321)
        Me.ChkShowDokumenty.Name = "ChkShowDokumenty"
        Me.ChkShowDokumenty.Size = New System.Drawing.Size(309, 27)
        Me.ChkShowDokumenty.TabIndex = 45
        Me.ChkShowDokumenty.Text = "Wyświetl listę wygenerowanych dokumentów"
        '
        'BtTekst
        '
        Me.BtTekst.ImageIndex = 0
        Me.BtTekst.ImageList = Me.ImgListBt
        Me.BtTekst.Location = New System.Drawing.Point(607, 83)
        Me.BtTekst.Name = "BtTekst"
        Me.BtTekst.Size = New System.Drawing.Size(28, 27)
        Me.BtTekst.TabIndex = 41
        Me.BtTekst.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        '
        'LblTekst
        '
        Me.LblTekst.Location = New System.Drawing.Point(334, 67)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(196, 14)
        Me.LblTekst.TabIndex = 34
        Me.LblTekst.Text = "Dołącz tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.Location = New System.Drawing.Point(334, 86)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(267, 24)
        Me.CboTekst.TabIndex = 40
        '
        'LstBoxZestawSkladnikow
        '
        Me.LstBoxZestawSkladnikow.Location = New System.Drawing.Point(14, 199)
        Me.LstBoxZestawSkladnikow.Name = "LstBoxZestawSkladnikow"
        Me.LstBoxZestawSkladnikow.Size = New System.Drawing.Size(621, 106)
        Me.LstBoxZestawSkladnikow.TabIndex = 44
        Me.LstBoxZestawSkladnikow.ThreeDCheckBoxes = True
        '
        'ChkZestawSkladnikow
        '
        Me.ChkZestawSkladnikow.Location = New System.Drawing.Point(14, 172)
        Me.ChkZestawSkladnikow.Name = "ChkZestawSkladnikow"
        Me.ChkZestawSkladnikow.Size = New System.Drawing.Size(292, 31)
        Me.ChkZestawSkladnikow.TabIndex = 43
        Me.ChkZestawSkladnikow.Text = "Nalicz tylko wybrane zestawy składników"
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(12, 115)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(291, 14)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść dokumentów"
        '
        'TxtTresc
        '
        Me.TxtTresc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTresc.Location = New System.Drawing.Point(12, 134)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(623, 22)
        Me.TxtTresc.TabIndex = 42
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(105, 16)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(99, 14)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dok."
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(105, 37)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(99, 22)
        Me.DtDataDokumentu.TabIndex = 22
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 18)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(96, 14)
        Me.LblOkres.TabIndex = 20
        Me.LblOkres.Text = "Okres ks."
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 37)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(85, 24)
        Me.CboOkres.TabIndex = 19
        '
        'ChkOkresFa
        '
        Me.ChkOkresFa.AutoSize = True
        Me.ChkOkresFa.Location = New System.Drawing.Point(12, 86)
        Me.ChkOkresFa.Name = "ChkOkresFa"
        Me.ChkOkresFa.Size = New System.Drawing.Size(85, 20)
        Me.ChkOkresFa.TabIndex = 49
        Me.ChkOkresFa.Text = "Okres FA"
        Me.ChkOkresFa.UseVisualStyleBackColor = True
        '
        'frmNaliczanie
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(655, 651)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNaliczanie"
        Me.Text = "Generowanie dokumentów opłat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBoxNaglowek.ResumeLayout(False)
        Me.GBoxNaglowek.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxNaglowek As System.Windows.Forms.GroupBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypDokumentuCzynszowego As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypDokumentuCzynszowego As System.Windows.Forms.ComboBox
    Friend WithEvents ChkZestawSkladnikow As System.Windows.Forms.CheckBox
    Friend WithEvents LstBoxZestawSkladnikow As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChkLokal As System.Windows.Forms.CheckBox
    Friend WithEvents CboLokal As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents BtTekst As System.Windows.Forms.Button
    Friend WithEvents DtTerminPlatnosci As PVDtPicker
    Friend WithEvents ChkTerminPlatnosci As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNaliczeniaCzesciowe As System.Windows.Forms.CheckBox
    Friend WithEvents BtGeneruj As System.Windows.Forms.Button
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As PVDtPicker
    Friend WithEvents DtDotyczyOkrDo As PVDtPicker
    Friend WithEvents LblDataOdDo As System.Windows.Forms.Label
    Friend WithEvents DtDotyczyOkrOd As PVDtPicker
    Friend WithEvents ChkOkresFa As CheckBox
    Friend WithEvents ChkShowDokumenty As System.Windows.Forms.CheckBox
End Class
