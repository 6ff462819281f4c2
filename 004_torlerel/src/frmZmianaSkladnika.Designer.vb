<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZmianaSkladnika
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZmianaSkladnika))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.TxtLokalPowDo = New System.Windows.Forms.TextBox()
        Me.TxtLokalPowOd = New System.Windows.Forms.TextBox()
        Me.ChkLokalPowOdDo = New System.Windows.Forms.CheckBox()
        Me.ChkStatusLokalu = New System.Windows.Forms.CheckBox()
        Me.CboStatusLokalu = New System.Windows.Forms.ComboBox()
        Me.TxtLokalOsoby = New System.Windows.Forms.TextBox()
        Me.ChkLokalOsoby = New System.Windows.Forms.CheckBox()
        Me.ChkCecha = New System.Windows.Forms.CheckBox()
        Me.CboCecha = New System.Windows.Forms.ComboBox()
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.GBox02 = New System.Windows.Forms.GroupBox()
        Me.RbTypDokumentu = New System.Windows.Forms.RadioButton()
        Me.RbActionDeleteZestaw = New System.Windows.Forms.RadioButton()
        Me.RbActionDeleteSkladnik = New System.Windows.Forms.RadioButton()
        Me.RbActionUpdateSkladnik = New System.Windows.Forms.RadioButton()
        Me.RbActionNewZestaw = New System.Windows.Forms.RadioButton()
        Me.RbActionNewSkladnik = New System.Windows.Forms.RadioButton()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlSkladnikTypDokumentu = New System.Windows.Forms.Panel()
        Me.GBoxTypDokumentu = New System.Windows.Forms.GroupBox()
        Me.CboTypDokumentu = New System.Windows.Forms.ComboBox()
        Me.GBoxSkladnik = New System.Windows.Forms.GroupBox()
        Me.BtSkladnik = New System.Windows.Forms.Button()
        Me.TxtSkladnik = New System.Windows.Forms.Label()
        Me.PnlParams = New System.Windows.Forms.Panel()
        Me.GBoxParams = New System.Windows.Forms.GroupBox()
        Me.TxtZuzycieMnoznik = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NudZuzycieZaokr = New System.Windows.Forms.NumericUpDown()
        Me.ChkZuzyciePlusNiedobory = New System.Windows.Forms.CheckBox()
        Me.CboZuzycieOkresEwidencji = New System.Windows.Forms.ComboBox()
        Me.BtZuzycieSkladnik = New System.Windows.Forms.Button()
        Me.TxtZuzycieSkladnik = New System.Windows.Forms.Label()
        Me.DtZuzycieDataDo = New System.Windows.Forms.DateTimePicker()
        Me.DtZuzycieDataOd = New System.Windows.Forms.DateTimePicker()
        Me.RbParamsZuzycieOdDo = New System.Windows.Forms.RadioButton()
        Me.BtSkladnikFromRok = New System.Windows.Forms.Button()
        Me.TxtSkladnikFromRok = New System.Windows.Forms.Label()
        Me.RbParamsFromSkladnikRok = New System.Windows.Forms.RadioButton()
        Me.CboOkresEwidencji = New System.Windows.Forms.ComboBox()
        Me.ChkTypDokumentuNaliczeniaSkladnika = New System.Windows.Forms.CheckBox()
        Me.CboTypDokumentuNaliczeniaSkladnika = New System.Windows.Forms.ComboBox()
        Me.CboJmNa = New System.Windows.Forms.ComboBox()
        Me.ChkPrzeliczIlosc = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
        Me.CboAktStatus = New System.Windows.Forms.ComboBox()
        Me.ChkAktStatus = New System.Windows.Forms.CheckBox()
        Me.BtSkladnikFrom = New System.Windows.Forms.Button()
        Me.TxtSkladnikFrom = New System.Windows.Forms.Label()
        Me.RbParamsFromSkladnik = New System.Windows.Forms.RadioButton()
        Me.RbParamsNew = New System.Windows.Forms.RadioButton()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.TxtCenaBrutto = New System.Windows.Forms.TextBox()
        Me.TxtIlosc = New System.Windows.Forms.TextBox()
        Me.ChkStawkaVat = New System.Windows.Forms.CheckBox()
        Me.ChkCena = New System.Windows.Forms.CheckBox()
        Me.ChkJm = New System.Windows.Forms.CheckBox()
        Me.ChkIlosc = New System.Windows.Forms.CheckBox()
        Me.TxtCenaWskaznik = New System.Windows.Forms.TextBox()
        Me.ChkCenaWskaznik = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBox02.SuspendLayout()
        Me.PnlSkladnikTypDokumentu.SuspendLayout()
        Me.GBoxTypDokumentu.SuspendLayout()
        Me.GBoxSkladnik.SuspendLayout()
        Me.PnlParams.SuspendLayout()
        Me.GBoxParams.SuspendLayout()
        CType(Me.NudZuzycieZaokr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlParams)
        Me.PanelFill.Controls.Add(Me.PnlSkladnikTypDokumentu)
        Me.PanelFill.Controls.Add(Me.GBox02)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(1103, 680)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.TxtLokalPowDo)
        Me.GBox01.Controls.Add(Me.TxtLokalPowOd)
        Me.GBox01.Controls.Add(Me.ChkLokalPowOdDo)
        Me.GBox01.Controls.Add(Me.ChkStatusLokalu)
        Me.GBox01.Controls.Add(Me.CboStatusLokalu)
        Me.GBox01.Controls.Add(Me.TxtLokalOsoby)
        Me.GBox01.Controls.Add(Me.ChkLokalOsoby)
        Me.GBox01.Controls.Add(Me.ChkCecha)
        Me.GBox01.Controls.Add(Me.CboCecha)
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
        Me.GBox01.Size = New System.Drawing.Size(1103, 154)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Zakres, którego dotyczy zmiana"
        '
        'TxtLokalPowDo
        '
        Me.TxtLokalPowDo.Location = New System.Drawing.Point(959, 107)
        Me.TxtLokalPowDo.MaxLength = 10
        Me.TxtLokalPowDo.Name = "TxtLokalPowDo"
        Me.TxtLokalPowDo.Size = New System.Drawing.Size(125, 22)
        Me.TxtLokalPowDo.TabIndex = 23
        Me.TxtLokalPowDo.Text = "0,00"
        Me.TxtLokalPowDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtLokalPowOd
        '
        Me.TxtLokalPowOd.Location = New System.Drawing.Point(818, 107)
        Me.TxtLokalPowOd.MaxLength = 10
        Me.TxtLokalPowOd.Name = "TxtLokalPowOd"
        Me.TxtLokalPowOd.Size = New System.Drawing.Size(125, 22)
        Me.TxtLokalPowOd.TabIndex = 22
        Me.TxtLokalPowOd.Text = "0,00"
        Me.TxtLokalPowOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkLokalPowOdDo
        '
        Me.ChkLokalPowOdDo.AutoSize = True
        Me.ChkLokalPowOdDo.Location = New System.Drawing.Point(818, 84)
        Me.ChkLokalPowOdDo.Name = "ChkLokalPowOdDo"
        Me.ChkLokalPowOdDo.Size = New System.Drawing.Size(218, 21)
        Me.ChkLokalPowOdDo.TabIndex = 21
        Me.ChkLokalPowOdDo.Text = "Lokale z powierzchnią od - do"
        '
        'ChkStatusLokalu
        '
        Me.ChkStatusLokalu.AutoSize = True
        Me.ChkStatusLokalu.Location = New System.Drawing.Point(273, 84)
        Me.ChkStatusLokalu.Name = "ChkStatusLokalu"
        Me.ChkStatusLokalu.Size = New System.Drawing.Size(111, 21)
        Me.ChkStatusLokalu.TabIndex = 19
        Me.ChkStatusLokalu.Text = "Status lokalu"
        '
        'CboStatusLokalu
        '
        Me.CboStatusLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusLokalu.Location = New System.Drawing.Point(273, 107)
        Me.CboStatusLokalu.Name = "CboStatusLokalu"
        Me.CboStatusLokalu.Size = New System.Drawing.Size(267, 24)
        Me.CboStatusLokalu.TabIndex = 20
        '
        'TxtLokalOsoby
        '
        Me.TxtLokalOsoby.Location = New System.Drawing.Point(546, 107)
        Me.TxtLokalOsoby.MaxLength = 10
        Me.TxtLokalOsoby.Name = "TxtLokalOsoby"
        Me.TxtLokalOsoby.Size = New System.Drawing.Size(96, 22)
        Me.TxtLokalOsoby.TabIndex = 18
        Me.TxtLokalOsoby.Text = "0,0000"
        Me.TxtLokalOsoby.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkLokalOsoby
        '
        Me.ChkLokalOsoby.AutoSize = True
        Me.ChkLokalOsoby.Location = New System.Drawing.Point(546, 84)
        Me.ChkLokalOsoby.Name = "ChkLokalOsoby"
        Me.ChkLokalOsoby.Size = New System.Drawing.Size(203, 21)
        Me.ChkLokalOsoby.TabIndex = 10
        Me.ChkLokalOsoby.Text = "Lokale z ilością osób równą"
        '
        'ChkCecha
        '
        Me.ChkCecha.AutoSize = True
        Me.ChkCecha.Location = New System.Drawing.Point(19, 84)
        Me.ChkCecha.Name = "ChkCecha"
        Me.ChkCecha.Size = New System.Drawing.Size(111, 21)
        Me.ChkCecha.TabIndex = 8
        Me.ChkCecha.Text = "Cecha lokalu"
        '
        'CboCecha
        '
        Me.CboCecha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCecha.Location = New System.Drawing.Point(19, 107)
        Me.CboCecha.Name = "CboCecha"
        Me.CboCecha.Size = New System.Drawing.Size(248, 24)
        Me.CboCecha.TabIndex = 9
        '
        'ChkTypLokalu
        '
        Me.ChkTypLokalu.AutoSize = True
        Me.ChkTypLokalu.Location = New System.Drawing.Point(818, 23)
        Me.ChkTypLokalu.Name = "ChkTypLokalu"
        Me.ChkTypLokalu.Size = New System.Drawing.Size(115, 21)
        Me.ChkTypLokalu.TabIndex = 6
        Me.ChkTypLokalu.Text = "Rodzaj lokalu"
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.AutoSize = True
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(546, 23)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(120, 21)
        Me.ChkNieruchomosc.TabIndex = 4
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(273, 23)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(85, 21)
        Me.ChkBudynek.TabIndex = 2
        Me.ChkBudynek.Text = "Budynek"
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.AutoSize = True
        Me.ChkOsiedle.Location = New System.Drawing.Point(19, 23)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(78, 21)
        Me.ChkOsiedle.TabIndex = 0
        Me.ChkOsiedle.Text = "Osiedle"
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(818, 46)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(266, 24)
        Me.CboTypLokalu.TabIndex = 7
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.Location = New System.Drawing.Point(546, 46)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(266, 24)
        Me.CboNieruchomosc.TabIndex = 5
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(273, 46)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(267, 24)
        Me.CboBudynek.TabIndex = 3
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(19, 46)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(248, 24)
        Me.CboOsiedle.TabIndex = 1
        '
        'GBox02
        '
        Me.GBox02.Controls.Add(Me.RbTypDokumentu)
        Me.GBox02.Controls.Add(Me.RbActionDeleteZestaw)
        Me.GBox02.Controls.Add(Me.RbActionDeleteSkladnik)
        Me.GBox02.Controls.Add(Me.RbActionUpdateSkladnik)
        Me.GBox02.Controls.Add(Me.RbActionNewZestaw)
        Me.GBox02.Controls.Add(Me.RbActionNewSkladnik)
        Me.GBox02.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox02.Location = New System.Drawing.Point(0, 154)
        Me.GBox02.Name = "GBox02"
        Me.GBox02.Size = New System.Drawing.Size(1103, 102)
        Me.GBox02.TabIndex = 1
        Me.GBox02.TabStop = False
        Me.GBox02.Text = "Akcja"
        '
        'RbTypDokumentu
        '
        Me.RbTypDokumentu.Location = New System.Drawing.Point(596, 60)
        Me.RbTypDokumentu.Name = "RbTypDokumentu"
        Me.RbTypDokumentu.Size = New System.Drawing.Size(278, 28)
        Me.RbTypDokumentu.TabIndex = 13
        Me.RbTypDokumentu.Text = "Zmień domyślny dokument naliczenia "
        '
        'RbActionDeleteZestaw
        '
        Me.RbActionDeleteZestaw.Location = New System.Drawing.Point(296, 60)
        Me.RbActionDeleteZestaw.Name = "RbActionDeleteZestaw"
        Me.RbActionDeleteZestaw.Size = New System.Drawing.Size(213, 28)
        Me.RbActionDeleteZestaw.TabIndex = 12
        Me.RbActionDeleteZestaw.Text = "Usuń zestaw składników"
        '
        'RbActionDeleteSkladnik
        '
        Me.RbActionDeleteSkladnik.Location = New System.Drawing.Point(19, 60)
        Me.RbActionDeleteSkladnik.Name = "RbActionDeleteSkladnik"
        Me.RbActionDeleteSkladnik.Size = New System.Drawing.Size(125, 28)
        Me.RbActionDeleteSkladnik.TabIndex = 11
        Me.RbActionDeleteSkladnik.Text = "Usuń składnik"
        '
        'RbActionUpdateSkladnik
        '
        Me.RbActionUpdateSkladnik.Checked = True
        Me.RbActionUpdateSkladnik.Location = New System.Drawing.Point(596, 28)
        Me.RbActionUpdateSkladnik.Name = "RbActionUpdateSkladnik"
        Me.RbActionUpdateSkladnik.Size = New System.Drawing.Size(257, 27)
        Me.RbActionUpdateSkladnik.TabIndex = 10
        Me.RbActionUpdateSkladnik.TabStop = True
        Me.RbActionUpdateSkladnik.Text = "Zmień parametry składnika"
        '
        'RbActionNewZestaw
        '
        Me.RbActionNewZestaw.Location = New System.Drawing.Point(296, 28)
        Me.RbActionNewZestaw.Name = "RbActionNewZestaw"
        Me.RbActionNewZestaw.Size = New System.Drawing.Size(201, 27)
        Me.RbActionNewZestaw.TabIndex = 9
        Me.RbActionNewZestaw.Text = "Dodaj zestaw składników"
        '
        'RbActionNewSkladnik
        '
        Me.RbActionNewSkladnik.Location = New System.Drawing.Point(19, 28)
        Me.RbActionNewSkladnik.Name = "RbActionNewSkladnik"
        Me.RbActionNewSkladnik.Size = New System.Drawing.Size(160, 27)
        Me.RbActionNewSkladnik.TabIndex = 8
        Me.RbActionNewSkladnik.Text = "Dodaj składnik"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'PnlSkladnikTypDokumentu
        '
        Me.PnlSkladnikTypDokumentu.Controls.Add(Me.GBoxTypDokumentu)
        Me.PnlSkladnikTypDokumentu.Controls.Add(Me.GBoxSkladnik)
        Me.PnlSkladnikTypDokumentu.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlSkladnikTypDokumentu.Location = New System.Drawing.Point(0, 256)
        Me.PnlSkladnikTypDokumentu.Name = "PnlSkladnikTypDokumentu"
        Me.PnlSkladnikTypDokumentu.Size = New System.Drawing.Size(1103, 78)
        Me.PnlSkladnikTypDokumentu.TabIndex = 4
        '
        'GBoxTypDokumentu
        '
        Me.GBoxTypDokumentu.Controls.Add(Me.CboTypDokumentu)
        Me.GBoxTypDokumentu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTypDokumentu.Location = New System.Drawing.Point(575, 0)
        Me.GBoxTypDokumentu.Name = "GBoxTypDokumentu"
        Me.GBoxTypDokumentu.Size = New System.Drawing.Size(528, 78)
        Me.GBoxTypDokumentu.TabIndex = 4
        Me.GBoxTypDokumentu.TabStop = False
        Me.GBoxTypDokumentu.Text = "Domyślny dokument naliczenia dla lokalu"
        '
        'CboTypDokumentu
        '
        Me.CboTypDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentu.Location = New System.Drawing.Point(19, 32)
        Me.CboTypDokumentu.Name = "CboTypDokumentu"
        Me.CboTypDokumentu.Size = New System.Drawing.Size(349, 24)
        Me.CboTypDokumentu.TabIndex = 37
        '
        'GBoxSkladnik
        '
        Me.GBoxSkladnik.Controls.Add(Me.BtSkladnik)
        Me.GBoxSkladnik.Controls.Add(Me.TxtSkladnik)
        Me.GBoxSkladnik.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxSkladnik.Location = New System.Drawing.Point(0, 0)
        Me.GBoxSkladnik.Name = "GBoxSkladnik"
        Me.GBoxSkladnik.Size = New System.Drawing.Size(575, 78)
        Me.GBoxSkladnik.TabIndex = 3
        Me.GBoxSkladnik.TabStop = False
        Me.GBoxSkladnik.Text = "Składnik / zestaw składników"
        '
        'BtSkladnik
        '
        Me.BtSkladnik.ImageIndex = 0
        Me.BtSkladnik.ImageList = Me.ImgListBt
        Me.BtSkladnik.Location = New System.Drawing.Point(527, 30)
        Me.BtSkladnik.Name = "BtSkladnik"
        Me.BtSkladnik.Size = New System.Drawing.Size(29, 27)
        Me.BtSkladnik.TabIndex = 14
        '
        'TxtSkladnik
        '
        Me.TxtSkladnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSkladnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSkladnik.Location = New System.Drawing.Point(14, 32)
        Me.TxtSkladnik.Name = "TxtSkladnik"
        Me.TxtSkladnik.Size = New System.Drawing.Size(507, 23)
        Me.TxtSkladnik.TabIndex = 13
        Me.TxtSkladnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PnlParams
        '
        Me.PnlParams.Controls.Add(Me.GBoxParams)
        Me.PnlParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlParams.Location = New System.Drawing.Point(0, 334)
        Me.PnlParams.Name = "PnlParams"
        Me.PnlParams.Size = New System.Drawing.Size(1103, 346)
        Me.PnlParams.TabIndex = 5
        '
        'GBoxParams
        '
        Me.GBoxParams.Controls.Add(Me.TxtCenaWskaznik)
        Me.GBoxParams.Controls.Add(Me.ChkCenaWskaznik)
        Me.GBoxParams.Controls.Add(Me.TxtZuzycieMnoznik)
        Me.GBoxParams.Controls.Add(Me.Label5)
        Me.GBoxParams.Controls.Add(Me.Label4)
        Me.GBoxParams.Controls.Add(Me.Label1)
        Me.GBoxParams.Controls.Add(Me.NudZuzycieZaokr)
        Me.GBoxParams.Controls.Add(Me.ChkZuzyciePlusNiedobory)
        Me.GBoxParams.Controls.Add(Me.CboZuzycieOkresEwidencji)
        Me.GBoxParams.Controls.Add(Me.BtZuzycieSkladnik)
        Me.GBoxParams.Controls.Add(Me.TxtZuzycieSkladnik)
        Me.GBoxParams.Controls.Add(Me.DtZuzycieDataDo)
        Me.GBoxParams.Controls.Add(Me.DtZuzycieDataOd)
        Me.GBoxParams.Controls.Add(Me.RbParamsZuzycieOdDo)
        Me.GBoxParams.Controls.Add(Me.BtSkladnikFromRok)
        Me.GBoxParams.Controls.Add(Me.TxtSkladnikFromRok)
        Me.GBoxParams.Controls.Add(Me.RbParamsFromSkladnikRok)
        Me.GBoxParams.Controls.Add(Me.CboOkresEwidencji)
        Me.GBoxParams.Controls.Add(Me.ChkTypDokumentuNaliczeniaSkladnika)
        Me.GBoxParams.Controls.Add(Me.CboTypDokumentuNaliczeniaSkladnika)
        Me.GBoxParams.Controls.Add(Me.CboJmNa)
        Me.GBoxParams.Controls.Add(Me.ChkPrzeliczIlosc)
        Me.GBoxParams.Controls.Add(Me.Label3)
        Me.GBoxParams.Controls.Add(Me.Label2)
        Me.GBoxParams.Controls.Add(Me.TxtCenaNetto)
        Me.GBoxParams.Controls.Add(Me.CboAktStatus)
        Me.GBoxParams.Controls.Add(Me.ChkAktStatus)
        Me.GBoxParams.Controls.Add(Me.BtSkladnikFrom)
        Me.GBoxParams.Controls.Add(Me.TxtSkladnikFrom)
        Me.GBoxParams.Controls.Add(Me.RbParamsFromSkladnik)
        Me.GBoxParams.Controls.Add(Me.RbParamsNew)
        Me.GBoxParams.Controls.Add(Me.CboStawkaVat)
        Me.GBoxParams.Controls.Add(Me.CboJm)
        Me.GBoxParams.Controls.Add(Me.TxtCenaBrutto)
        Me.GBoxParams.Controls.Add(Me.TxtIlosc)
        Me.GBoxParams.Controls.Add(Me.ChkStawkaVat)
        Me.GBoxParams.Controls.Add(Me.ChkCena)
        Me.GBoxParams.Controls.Add(Me.ChkJm)
        Me.GBoxParams.Controls.Add(Me.ChkIlosc)
        Me.GBoxParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxParams.Location = New System.Drawing.Point(0, 0)
        Me.GBoxParams.Name = "GBoxParams"
        Me.GBoxParams.Size = New System.Drawing.Size(1103, 346)
        Me.GBoxParams.TabIndex = 4
        Me.GBoxParams.TabStop = False
        Me.GBoxParams.Text = "Parametry"
        '
        'TxtZuzycieMnoznik
        '
        Me.TxtZuzycieMnoznik.Location = New System.Drawing.Point(779, 260)
        Me.TxtZuzycieMnoznik.MaxLength = 4
        Me.TxtZuzycieMnoznik.Name = "TxtZuzycieMnoznik"
        Me.TxtZuzycieMnoznik.Size = New System.Drawing.Size(45, 22)
        Me.TxtZuzycieMnoznik.TabIndex = 57
        Me.TxtZuzycieMnoznik.Text = "1,00"
        Me.TxtZuzycieMnoznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(764, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 17)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(983, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 17)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "miejsc po przec."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(837, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Zaokrąglij do"
        '
        'NudZuzycieZaokr
        '
        Me.NudZuzycieZaokr.Location = New System.Drawing.Point(935, 261)
        Me.NudZuzycieZaokr.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NudZuzycieZaokr.Name = "NudZuzycieZaokr"
        Me.NudZuzycieZaokr.Size = New System.Drawing.Size(42, 22)
        Me.NudZuzycieZaokr.TabIndex = 53
        Me.NudZuzycieZaokr.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'ChkZuzyciePlusNiedobory
        '
        Me.ChkZuzyciePlusNiedobory.AutoSize = True
        Me.ChkZuzyciePlusNiedobory.Location = New System.Drawing.Point(653, 261)
        Me.ChkZuzyciePlusNiedobory.Name = "ChkZuzyciePlusNiedobory"
        Me.ChkZuzyciePlusNiedobory.Size = New System.Drawing.Size(105, 21)
        Me.ChkZuzyciePlusNiedobory.TabIndex = 52
        Me.ChkZuzyciePlusNiedobory.Text = "+ niedobory"
        '
        'CboZuzycieOkresEwidencji
        '
        Me.CboZuzycieOkresEwidencji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZuzycieOkresEwidencji.Location = New System.Drawing.Point(376, 258)
        Me.CboZuzycieOkresEwidencji.Name = "CboZuzycieOkresEwidencji"
        Me.CboZuzycieOkresEwidencji.Size = New System.Drawing.Size(67, 24)
        Me.CboZuzycieOkresEwidencji.TabIndex = 51
        '
        'BtZuzycieSkladnik
        '
        Me.BtZuzycieSkladnik.ImageIndex = 0
        Me.BtZuzycieSkladnik.ImageList = Me.ImgListBt
        Me.BtZuzycieSkladnik.Location = New System.Drawing.Point(1055, 296)
        Me.BtZuzycieSkladnik.Name = "BtZuzycieSkladnik"
        Me.BtZuzycieSkladnik.Size = New System.Drawing.Size(29, 26)
        Me.BtZuzycieSkladnik.TabIndex = 50
        '
        'TxtZuzycieSkladnik
        '
        Me.TxtZuzycieSkladnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtZuzycieSkladnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtZuzycieSkladnik.Location = New System.Drawing.Point(376, 298)
        Me.TxtZuzycieSkladnik.Name = "TxtZuzycieSkladnik"
        Me.TxtZuzycieSkladnik.Size = New System.Drawing.Size(673, 23)
        Me.TxtZuzycieSkladnik.TabIndex = 49
        Me.TxtZuzycieSkladnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtZuzycieDataDo
        '
        Me.DtZuzycieDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtZuzycieDataDo.Location = New System.Drawing.Point(551, 259)
        Me.DtZuzycieDataDo.Name = "DtZuzycieDataDo"
        Me.DtZuzycieDataDo.Size = New System.Drawing.Size(96, 22)
        Me.DtZuzycieDataDo.TabIndex = 48
        '
        'DtZuzycieDataOd
        '
        Me.DtZuzycieDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtZuzycieDataOd.Location = New System.Drawing.Point(449, 259)
        Me.DtZuzycieDataOd.Name = "DtZuzycieDataOd"
        Me.DtZuzycieDataOd.Size = New System.Drawing.Size(96, 22)
        Me.DtZuzycieDataOd.TabIndex = 46
        '
        'RbParamsZuzycieOdDo
        '
        Me.RbParamsZuzycieOdDo.Location = New System.Drawing.Point(14, 246)
        Me.RbParamsZuzycieOdDo.Name = "RbParamsZuzycieOdDo"
        Me.RbParamsZuzycieOdDo.Size = New System.Drawing.Size(344, 46)
        Me.RbParamsZuzycieOdDo.TabIndex = 45
        Me.RbParamsZuzycieOdDo.Text = "Przypisz ilość taką jak zużycie składnika / składników w wybranym okresie"
        '
        'BtSkladnikFromRok
        '
        Me.BtSkladnikFromRok.ImageIndex = 0
        Me.BtSkladnikFromRok.ImageList = Me.ImgListBt
        Me.BtSkladnikFromRok.Location = New System.Drawing.Point(1055, 207)
        Me.BtSkladnikFromRok.Name = "BtSkladnikFromRok"
        Me.BtSkladnikFromRok.Size = New System.Drawing.Size(29, 26)
        Me.BtSkladnikFromRok.TabIndex = 44
        '
        'TxtSkladnikFromRok
        '
        Me.TxtSkladnikFromRok.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSkladnikFromRok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSkladnikFromRok.Location = New System.Drawing.Point(449, 209)
        Me.TxtSkladnikFromRok.Name = "TxtSkladnikFromRok"
        Me.TxtSkladnikFromRok.Size = New System.Drawing.Size(600, 23)
        Me.TxtSkladnikFromRok.TabIndex = 43
        Me.TxtSkladnikFromRok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RbParamsFromSkladnikRok
        '
        Me.RbParamsFromSkladnikRok.AutoSize = True
        Me.RbParamsFromSkladnikRok.Location = New System.Drawing.Point(14, 210)
        Me.RbParamsFromSkladnikRok.Name = "RbParamsFromSkladnikRok"
        Me.RbParamsFromSkladnikRok.Size = New System.Drawing.Size(335, 21)
        Me.RbParamsFromSkladnikRok.TabIndex = 42
        Me.RbParamsFromSkladnikRok.Text = "Przypisz wartości ze składnika z wybranego roku"
        '
        'CboOkresEwidencji
        '
        Me.CboOkresEwidencji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresEwidencji.Location = New System.Drawing.Point(376, 209)
        Me.CboOkresEwidencji.Name = "CboOkresEwidencji"
        Me.CboOkresEwidencji.Size = New System.Drawing.Size(67, 24)
        Me.CboOkresEwidencji.TabIndex = 40
        '
        'ChkTypDokumentuNaliczeniaSkladnika
        '
        Me.ChkTypDokumentuNaliczeniaSkladnika.AutoSize = True
        Me.ChkTypDokumentuNaliczeniaSkladnika.Location = New System.Drawing.Point(830, 30)
        Me.ChkTypDokumentuNaliczeniaSkladnika.Name = "ChkTypDokumentuNaliczeniaSkladnika"
        Me.ChkTypDokumentuNaliczeniaSkladnika.Size = New System.Drawing.Size(215, 21)
        Me.ChkTypDokumentuNaliczeniaSkladnika.TabIndex = 39
        Me.ChkTypDokumentuNaliczeniaSkladnika.Text = "Rodzaj dokumentu naliczenia"
        '
        'CboTypDokumentuNaliczeniaSkladnika
        '
        Me.CboTypDokumentuNaliczeniaSkladnika.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuNaliczeniaSkladnika.Location = New System.Drawing.Point(830, 54)
        Me.CboTypDokumentuNaliczeniaSkladnika.Name = "CboTypDokumentuNaliczeniaSkladnika"
        Me.CboTypDokumentuNaliczeniaSkladnika.Size = New System.Drawing.Size(254, 24)
        Me.CboTypDokumentuNaliczeniaSkladnika.TabIndex = 38
        '
        'CboJmNa
        '
        Me.CboJmNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJmNa.Location = New System.Drawing.Point(160, 54)
        Me.CboJmNa.Name = "CboJmNa"
        Me.CboJmNa.Size = New System.Drawing.Size(68, 24)
        Me.CboJmNa.TabIndex = 34
        '
        'ChkPrzeliczIlosc
        '
        Me.ChkPrzeliczIlosc.Location = New System.Drawing.Point(116, 56)
        Me.ChkPrzeliczIlosc.Name = "ChkPrzeliczIlosc"
        Me.ChkPrzeliczIlosc.Size = New System.Drawing.Size(50, 23)
        Me.ChkPrzeliczIlosc.TabIndex = 33
        Me.ChkPrzeliczIlosc.Text = "na"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(656, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Brutto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(545, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Netto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCenaNetto
        '
        Me.TxtCenaNetto.Location = New System.Drawing.Point(476, 55)
        Me.TxtCenaNetto.MaxLength = 10
        Me.TxtCenaNetto.Name = "TxtCenaNetto"
        Me.TxtCenaNetto.Size = New System.Drawing.Size(111, 22)
        Me.TxtCenaNetto.TabIndex = 29
        Me.TxtCenaNetto.Text = "0,00"
        Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboAktStatus
        '
        Me.CboAktStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAktStatus.Location = New System.Drawing.Point(709, 55)
        Me.CboAktStatus.Name = "CboAktStatus"
        Me.CboAktStatus.Size = New System.Drawing.Size(115, 24)
        Me.CboAktStatus.TabIndex = 25
        '
        'ChkAktStatus
        '
        Me.ChkAktStatus.AutoSize = True
        Me.ChkAktStatus.Location = New System.Drawing.Point(709, 32)
        Me.ChkAktStatus.Name = "ChkAktStatus"
        Me.ChkAktStatus.Size = New System.Drawing.Size(70, 21)
        Me.ChkAktStatus.TabIndex = 24
        Me.ChkAktStatus.Text = "Status"
        '
        'BtSkladnikFrom
        '
        Me.BtSkladnikFrom.ImageIndex = 0
        Me.BtSkladnikFrom.ImageList = Me.ImgListBt
        Me.BtSkladnikFrom.Location = New System.Drawing.Point(1055, 155)
        Me.BtSkladnikFrom.Name = "BtSkladnikFrom"
        Me.BtSkladnikFrom.Size = New System.Drawing.Size(29, 26)
        Me.BtSkladnikFrom.TabIndex = 28
        '
        'TxtSkladnikFrom
        '
        Me.TxtSkladnikFrom.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSkladnikFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSkladnikFrom.Location = New System.Drawing.Point(376, 157)
        Me.TxtSkladnikFrom.Name = "TxtSkladnikFrom"
        Me.TxtSkladnikFrom.Size = New System.Drawing.Size(673, 23)
        Me.TxtSkladnikFrom.TabIndex = 27
        Me.TxtSkladnikFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RbParamsFromSkladnik
        '
        Me.RbParamsFromSkladnik.AutoSize = True
        Me.RbParamsFromSkladnik.Location = New System.Drawing.Point(14, 158)
        Me.RbParamsFromSkladnik.Name = "RbParamsFromSkladnik"
        Me.RbParamsFromSkladnik.Size = New System.Drawing.Size(315, 21)
        Me.RbParamsFromSkladnik.TabIndex = 26
        Me.RbParamsFromSkladnik.Text = "Przypisz wybrane wartości z innego składnika"
        '
        'RbParamsNew
        '
        Me.RbParamsNew.Checked = True
        Me.RbParamsNew.Location = New System.Drawing.Point(14, 108)
        Me.RbParamsNew.Name = "RbParamsNew"
        Me.RbParamsNew.Size = New System.Drawing.Size(236, 28)
        Me.RbParamsNew.TabIndex = 15
        Me.RbParamsNew.TabStop = True
        Me.RbParamsNew.Text = "Przypisz nowe wartości"
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(355, 54)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(115, 24)
        Me.CboStawkaVat.TabIndex = 23
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(234, 54)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(115, 24)
        Me.CboJm.TabIndex = 19
        '
        'TxtCenaBrutto
        '
        Me.TxtCenaBrutto.Location = New System.Drawing.Point(593, 56)
        Me.TxtCenaBrutto.MaxLength = 10
        Me.TxtCenaBrutto.Name = "TxtCenaBrutto"
        Me.TxtCenaBrutto.Size = New System.Drawing.Size(110, 22)
        Me.TxtCenaBrutto.TabIndex = 21
        Me.TxtCenaBrutto.Text = "0,00"
        Me.TxtCenaBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(14, 56)
        Me.TxtIlosc.MaxLength = 10
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(96, 22)
        Me.TxtIlosc.TabIndex = 17
        Me.TxtIlosc.Text = "0,0000"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkStawkaVat
        '
        Me.ChkStawkaVat.AutoSize = True
        Me.ChkStawkaVat.Location = New System.Drawing.Point(355, 31)
        Me.ChkStawkaVat.Name = "ChkStawkaVat"
        Me.ChkStawkaVat.Size = New System.Drawing.Size(98, 21)
        Me.ChkStawkaVat.TabIndex = 22
        Me.ChkStawkaVat.Text = "Stawka vat"
        '
        'ChkCena
        '
        Me.ChkCena.AutoSize = True
        Me.ChkCena.Location = New System.Drawing.Point(476, 32)
        Me.ChkCena.Name = "ChkCena"
        Me.ChkCena.Size = New System.Drawing.Size(63, 21)
        Me.ChkCena.TabIndex = 20
        Me.ChkCena.Text = "Cena"
        '
        'ChkJm
        '
        Me.ChkJm.AutoSize = True
        Me.ChkJm.Location = New System.Drawing.Point(234, 31)
        Me.ChkJm.Name = "ChkJm"
        Me.ChkJm.Size = New System.Drawing.Size(103, 21)
        Me.ChkJm.TabIndex = 18
        Me.ChkJm.Text = "Jedn. miary"
        '
        'ChkIlosc
        '
        Me.ChkIlosc.AutoSize = True
        Me.ChkIlosc.Location = New System.Drawing.Point(14, 33)
        Me.ChkIlosc.Name = "ChkIlosc"
        Me.ChkIlosc.Size = New System.Drawing.Size(58, 21)
        Me.ChkIlosc.TabIndex = 16
        Me.ChkIlosc.Text = "Ilość"
        '
        'TxtCenaWskaznik
        '
        Me.TxtCenaWskaznik.Location = New System.Drawing.Point(476, 111)
        Me.TxtCenaWskaznik.MaxLength = 10
        Me.TxtCenaWskaznik.Name = "TxtCenaWskaznik"
        Me.TxtCenaWskaznik.Size = New System.Drawing.Size(111, 22)
        Me.TxtCenaWskaznik.TabIndex = 59
        Me.TxtCenaWskaznik.Text = "1,00"
        Me.TxtCenaWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkCenaWskaznik
        '
        Me.ChkCenaWskaznik.AutoSize = True
        Me.ChkCenaWskaznik.Location = New System.Drawing.Point(476, 88)
        Me.ChkCenaWskaznik.Name = "ChkCenaWskaznik"
        Me.ChkCenaWskaznik.Size = New System.Drawing.Size(132, 21)
        Me.ChkCenaWskaznik.TabIndex = 58
        Me.ChkCenaWskaznik.Text = "Cena * wskaźnik"
        '
        'frmZmianaSkladnika
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1103, 717)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZmianaSkladnika"
        Me.Text = "Zmiana parametrów naliczeń"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBox02.ResumeLayout(False)
        Me.PnlSkladnikTypDokumentu.ResumeLayout(False)
        Me.GBoxTypDokumentu.ResumeLayout(False)
        Me.GBoxSkladnik.ResumeLayout(False)
        Me.PnlParams.ResumeLayout(False)
        Me.GBoxParams.ResumeLayout(False)
        Me.GBoxParams.PerformLayout()
        CType(Me.NudZuzycieZaokr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBox02 As System.Windows.Forms.GroupBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents RbActionNewSkladnik As System.Windows.Forms.RadioButton
    Friend WithEvents RbActionNewZestaw As System.Windows.Forms.RadioButton
    Friend WithEvents RbActionUpdateSkladnik As System.Windows.Forms.RadioButton
    Friend WithEvents RbActionDeleteSkladnik As System.Windows.Forms.RadioButton
    Friend WithEvents RbActionDeleteZestaw As System.Windows.Forms.RadioButton
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents RbTypDokumentu As System.Windows.Forms.RadioButton
    Friend WithEvents PnlSkladnikTypDokumentu As System.Windows.Forms.Panel
    Friend WithEvents BtSkladnik As System.Windows.Forms.Button
    Friend WithEvents TxtSkladnik As System.Windows.Forms.Label
    Friend WithEvents GBoxTypDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents CboTypDokumentu As System.Windows.Forms.ComboBox
    Friend WithEvents PnlParams As System.Windows.Forms.Panel
    Friend WithEvents GBoxParams As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCenaNetto As System.Windows.Forms.TextBox
    Friend WithEvents CboAktStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ChkAktStatus As System.Windows.Forms.CheckBox
    Friend WithEvents BtSkladnikFrom As System.Windows.Forms.Button
    Friend WithEvents TxtSkladnikFrom As System.Windows.Forms.Label
    Friend WithEvents RbParamsFromSkladnik As System.Windows.Forms.RadioButton
    Friend WithEvents RbParamsNew As System.Windows.Forms.RadioButton
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCenaBrutto As System.Windows.Forms.TextBox
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents ChkStawkaVat As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCena As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJm As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIlosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCecha As System.Windows.Forms.CheckBox
    Friend WithEvents CboCecha As System.Windows.Forms.ComboBox
    Friend WithEvents CboJmNa As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPrzeliczIlosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTypDokumentuNaliczeniaSkladnika As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypDokumentuNaliczeniaSkladnika As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLokalOsoby As System.Windows.Forms.TextBox
    Friend WithEvents ChkLokalOsoby As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStatusLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents CboStatusLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLokalPowDo As System.Windows.Forms.TextBox
    Friend WithEvents TxtLokalPowOd As System.Windows.Forms.TextBox
    Friend WithEvents ChkLokalPowOdDo As System.Windows.Forms.CheckBox
    Friend WithEvents CboOkresEwidencji As System.Windows.Forms.ComboBox
    Friend WithEvents BtSkladnikFromRok As System.Windows.Forms.Button
    Friend WithEvents TxtSkladnikFromRok As System.Windows.Forms.Label
    Friend WithEvents RbParamsFromSkladnikRok As System.Windows.Forms.RadioButton
    Friend WithEvents RbParamsZuzycieOdDo As System.Windows.Forms.RadioButton
    Friend WithEvents BtZuzycieSkladnik As System.Windows.Forms.Button
    Friend WithEvents TxtZuzycieSkladnik As System.Windows.Forms.Label
    Friend WithEvents DtZuzycieDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtZuzycieDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboZuzycieOkresEwidencji As System.Windows.Forms.ComboBox
    Friend WithEvents ChkZuzyciePlusNiedobory As System.Windows.Forms.CheckBox
    Friend WithEvents NudZuzycieZaokr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtZuzycieMnoznik As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtCenaWskaznik As TextBox
    Friend WithEvents ChkCenaWskaznik As CheckBox
    Friend WithEvents GBoxSkladnik As System.Windows.Forms.GroupBox
End Class
