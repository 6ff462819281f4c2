Partial Class frmRozrachunkiKonta
  Inherits frmBaseItem

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents GBoxTab As System.Windows.Forms.GroupBox
  Friend WithEvents Tab As System.Windows.Forms.TabControl
  Friend WithEvents TabNieRozliczone As System.Windows.Forms.TabPage
  Friend WithEvents TabRozliczone As System.Windows.Forms.TabPage
  Friend WithEvents TabOdsetki As System.Windows.Forms.TabPage
  Friend WithEvents GBoxNieRozliczone As System.Windows.Forms.GroupBox
  Friend WithEvents CHWnNrDokumentu As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHWnDataDokumentu As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHWnTerminPlatnosci As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHWnDoZaplaty As System.Windows.Forms.ColumnHeader
  Friend WithEvents ListVWn As System.Windows.Forms.ListView
  Friend WithEvents ListVPozycjeWn As System.Windows.Forms.ListView
  Friend WithEvents CHPozWnNrDokumentu As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHPozWnDataZaplaty As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHPozWnKwota As System.Windows.Forms.ColumnHeader
  Friend WithEvents ListVMa As System.Windows.Forms.ListView
  Friend WithEvents CHMaNrDokumentu As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHMaDataDokumentu As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHMaDataZaplaty As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHMaKwota As System.Windows.Forms.ColumnHeader
  Friend WithEvents LblListVMa As System.Windows.Forms.Label
  Friend WithEvents LblListVPozycjeWn As System.Windows.Forms.Label
  Friend WithEvents LblListVWn As System.Windows.Forms.Label
  Friend WithEvents ImgListWnMa As System.Windows.Forms.ImageList
  Friend WithEvents CtlRozrachunekMaData As torlerel.PVCtlRozrachunekMaData
  Friend WithEvents CtlPozycjaRozrachunkuWn As torlerel.PVCtlPozycjaRozrachunku
  Friend WithEvents GBoxRozliczone As System.Windows.Forms.GroupBox
  Friend WithEvents LblListVRozliczonePozycje As System.Windows.Forms.Label
  Friend WithEvents ListVRozliczonePozycje As System.Windows.Forms.ListView
  Friend WithEvents lblListVRozliczone As System.Windows.Forms.Label
  Friend WithEvents ListVRozliczone As System.Windows.Forms.ListView
  Friend WithEvents CHListVRozliczonePozNrDok As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczonePozData As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczonePozKwota As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczoneNrDok As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczoneDataDok As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczoneTermin As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczoneKwota As System.Windows.Forms.ColumnHeader
  Friend WithEvents ImgListRozliczone As System.Windows.Forms.ImageList
  Friend WithEvents CtxMnuPozycjeWn As torlerel.PVContextMenu
  Friend WithEvents IListCtx As System.Windows.Forms.ImageList
  Friend CtxMnuPozycjeWnDelete As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents lblSaldo As System.Windows.Forms.Label
  Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
  Friend WithEvents TxtSaldo As System.Windows.Forms.Label
  Friend WithEvents LblOkres As System.Windows.Forms.Label
  Friend WithEvents TxtNaleznoscGlowna As System.Windows.Forms.Label
  Friend WithEvents LblNaleznoscGlowna As System.Windows.Forms.Label
  Friend WithEvents TxtOdsetki As System.Windows.Forms.Label
  Friend WithEvents LblOdsetki As System.Windows.Forms.Label
  Friend WithEvents CHWnOdsetki As System.Windows.Forms.ColumnHeader
  Friend WithEvents ImgListChk As System.Windows.Forms.ImageList
  Friend WithEvents CHPozWnOds As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHMaOds As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczoneOds As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczonePozOds As System.Windows.Forms.ColumnHeader
  Friend WithEvents CtxMnuListVWn As torlerel.PVContextMenu
  Friend CtxMnuListVWnAddOds As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents CtxMnuListVMa As torlerel.PVContextMenu
  Friend CtxMnuListVMaAddOds As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuListVMaDeleteOds As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuListVMaSep01 As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuListVMaAddZap As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuPozycjeWnAddOds As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuPozycjeWnDeleteOds As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuPozycjeWnSep01 As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents CHWnKwotaOdsetek As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHPozWnKwotaOdsetek As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHWnDataOdsetek As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHPozWnNotaOds As System.Windows.Forms.ColumnHeader
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents CHListVRozliczonePozOdsetki As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHListVRozliczonePozNotaOds As System.Windows.Forms.ColumnHeader
  Friend CtxMnuListVWnDeleteOds As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents GBoxOdsetki As System.Windows.Forms.GroupBox
  Friend WithEvents LblOdsetkiNie As System.Windows.Forms.Label
  Friend WithEvents CHOdsetkiNrNoty As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHOdsetkiData As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHOdsetkiTresc As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHOdsetkiKwota As System.Windows.Forms.ColumnHeader
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
  Friend CtxMnuPozycjeWnNota As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents ListVNotyTak As System.Windows.Forms.ListView
  Friend WithEvents ListVNotyNie As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ImgListNoty As System.Windows.Forms.ImageList
  Friend WithEvents CtxMnuNoty As torlerel.PVContextMenu
  Friend CtxMnuNotyNew As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyOpen As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotySep01 As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyDelete As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyKsieguj As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents BtPrint As System.Windows.Forms.Button
  Friend WithEvents CtxMnuNotyTak As torlerel.PVContextMenu
  Friend CtxMnuNotyTakDelete As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents CHMaOpis As System.Windows.Forms.ColumnHeader
  Friend WithEvents BtRozlicz As System.Windows.Forms.Button
  Friend WithEvents BtOdsetki As System.Windows.Forms.Button
  Friend WithEvents PnlFill As System.Windows.Forms.Panel
  Friend WithEvents PnlRight As System.Windows.Forms.Panel
  Friend WithEvents PnlLeft As System.Windows.Forms.Panel
  Friend CtxMnuListVMaAddZapCz As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuListVMaSep02 As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotySep03 As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyPrintNota As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyTakPrintNota As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyTakPrintNoty As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyPrintNoty As torlerel.PVContextMenu.CMenuItem
  Friend CtxMnuNotyTakSep01 As torlerel.PVContextMenu.CMenuItem
  Friend WithEvents CHListVRozliczonePozDataDok As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHPozWnDataDokumentu As System.Windows.Forms.ColumnHeader
  Friend CtxMnuNotySep02 As torlerel.PVContextMenu.CMenuItem

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozrachunkiKonta))
    Me.TxtOdsetki = New System.Windows.Forms.Label
    Me.LblOdsetki = New System.Windows.Forms.Label
    Me.TxtNaleznoscGlowna = New System.Windows.Forms.Label
    Me.LblNaleznoscGlowna = New System.Windows.Forms.Label
    Me.LblOkres = New System.Windows.Forms.Label
    Me.CboOkres = New System.Windows.Forms.ComboBox
    Me.TxtSaldo = New System.Windows.Forms.Label
    Me.lblSaldo = New System.Windows.Forms.Label
    Me.GBoxTab = New System.Windows.Forms.GroupBox
    Me.Tab = New System.Windows.Forms.TabControl
    Me.TabNieRozliczone = New System.Windows.Forms.TabPage
    Me.GBoxNieRozliczone = New System.Windows.Forms.GroupBox
    Me.CtlPozycjaRozrachunkuWn = New torlerel.PVCtlPozycjaRozrachunku
    Me.CtlRozrachunekMaData = New torlerel.PVCtlRozrachunekMaData
    Me.LblListVMa = New System.Windows.Forms.Label
    Me.ListVMa = New System.Windows.Forms.ListView
    Me.CHMaOds = New System.Windows.Forms.ColumnHeader
    Me.CHMaNrDokumentu = New System.Windows.Forms.ColumnHeader
    Me.CHMaDataZaplaty = New System.Windows.Forms.ColumnHeader
    Me.CHMaKwota = New System.Windows.Forms.ColumnHeader
    Me.CHMaDataDokumentu = New System.Windows.Forms.ColumnHeader
    Me.CHMaOpis = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuListVMa = New torlerel.PVContextMenu
    Me.IListCtx = New System.Windows.Forms.ImageList(Me.components)
    Me.CtxMnuListVMaAddOds = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVMaDeleteOds = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVMaSep01 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVMaAddZap = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVMaSep02 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVMaAddZapCz = New torlerel.PVContextMenu.CMenuItem
    Me.ImgListWnMa = New System.Windows.Forms.ImageList(Me.components)
    Me.LblListVPozycjeWn = New System.Windows.Forms.Label
    Me.ListVPozycjeWn = New System.Windows.Forms.ListView
    Me.CHPozWnOds = New System.Windows.Forms.ColumnHeader
    Me.CHPozWnNrDokumentu = New System.Windows.Forms.ColumnHeader
    Me.CHPozWnDataZaplaty = New System.Windows.Forms.ColumnHeader
    Me.CHPozWnKwota = New System.Windows.Forms.ColumnHeader
    Me.CHPozWnKwotaOdsetek = New System.Windows.Forms.ColumnHeader
    Me.CHPozWnNotaOds = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuPozycjeWn = New torlerel.PVContextMenu
    Me.CtxMnuPozycjeWnAddOds = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuPozycjeWnDeleteOds = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuPozycjeWnNota = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuPozycjeWnSep01 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuPozycjeWnDelete = New torlerel.PVContextMenu.CMenuItem
    Me.LblListVWn = New System.Windows.Forms.Label
    Me.ListVWn = New System.Windows.Forms.ListView
    Me.CHWnOdsetki = New System.Windows.Forms.ColumnHeader
    Me.CHWnNrDokumentu = New System.Windows.Forms.ColumnHeader
    Me.CHWnTerminPlatnosci = New System.Windows.Forms.ColumnHeader
    Me.CHWnDoZaplaty = New System.Windows.Forms.ColumnHeader
    Me.CHWnDataDokumentu = New System.Windows.Forms.ColumnHeader
    Me.CHWnKwotaOdsetek = New System.Windows.Forms.ColumnHeader
    Me.CHWnDataOdsetek = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuListVWn = New torlerel.PVContextMenu
    Me.CtxMnuListVWnAddOds = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuListVWnDeleteOds = New torlerel.PVContextMenu.CMenuItem
    Me.TabRozliczone = New System.Windows.Forms.TabPage
    Me.GBoxRozliczone = New System.Windows.Forms.GroupBox
    Me.LblListVRozliczonePozycje = New System.Windows.Forms.Label
    Me.ListVRozliczonePozycje = New System.Windows.Forms.ListView
    Me.CHListVRozliczonePozOds = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozNrDok = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozDataDok = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozData = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozKwota = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozOdsetki = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczonePozNotaOds = New System.Windows.Forms.ColumnHeader
    Me.ImgListRozliczone = New System.Windows.Forms.ImageList(Me.components)
    Me.lblListVRozliczone = New System.Windows.Forms.Label
    Me.ListVRozliczone = New System.Windows.Forms.ListView
    Me.CHListVRozliczoneOds = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczoneNrDok = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczoneTermin = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczoneKwota = New System.Windows.Forms.ColumnHeader
    Me.CHListVRozliczoneDataDok = New System.Windows.Forms.ColumnHeader
    Me.TabOdsetki = New System.Windows.Forms.TabPage
    Me.GBoxOdsetki = New System.Windows.Forms.GroupBox
    Me.ListVNotyTak = New System.Windows.Forms.ListView
    Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuNotyTak = New torlerel.PVContextMenu
    Me.ImgListNoty = New System.Windows.Forms.ImageList(Me.components)
    Me.CtxMnuNotyTakDelete = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyTakSep01 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyTakPrintNota = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyTakPrintNoty = New torlerel.PVContextMenu.CMenuItem
    Me.Label1 = New System.Windows.Forms.Label
    Me.ListVNotyNie = New System.Windows.Forms.ListView
    Me.CHOdsetkiNrNoty = New System.Windows.Forms.ColumnHeader
    Me.CHOdsetkiData = New System.Windows.Forms.ColumnHeader
    Me.CHOdsetkiTresc = New System.Windows.Forms.ColumnHeader
    Me.CHOdsetkiKwota = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuNoty = New torlerel.PVContextMenu
    Me.CtxMnuNotyNew = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyOpen = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotySep01 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyDelete = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotySep02 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyPrintNota = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyPrintNoty = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotySep03 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNotyKsieguj = New torlerel.PVContextMenu.CMenuItem
    Me.LblOdsetkiNie = New System.Windows.Forms.Label
    Me.ImgListChk = New System.Windows.Forms.ImageList(Me.components)
    Me.GBox = New System.Windows.Forms.GroupBox
    Me.BtOdsetki = New System.Windows.Forms.Button
    Me.BtRozlicz = New System.Windows.Forms.Button
    Me.BtPrint = New System.Windows.Forms.Button
    Me.PnlFill = New System.Windows.Forms.Panel
    Me.PnlRight = New System.Windows.Forms.Panel
    Me.PnlLeft = New System.Windows.Forms.Panel
    Me.CHPozWnDataDokumentu = New System.Windows.Forms.ColumnHeader
    Me.PanelFill.SuspendLayout()
    Me.GBoxTab.SuspendLayout()
    Me.Tab.SuspendLayout()
    Me.TabNieRozliczone.SuspendLayout()
    Me.GBoxNieRozliczone.SuspendLayout()
    Me.TabRozliczone.SuspendLayout()
    Me.GBoxRozliczone.SuspendLayout()
    Me.TabOdsetki.SuspendLayout()
    Me.GBoxOdsetki.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.PnlFill.SuspendLayout()
    Me.PnlRight.SuspendLayout()
    Me.PnlLeft.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.PnlFill)
    Me.PanelFill.Size = New System.Drawing.Size(909, 465)
    '
    'TxtOdsetki
    '
    Me.TxtOdsetki.BackColor = System.Drawing.SystemColors.Window
    Me.TxtOdsetki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtOdsetki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.TxtOdsetki.Location = New System.Drawing.Point(16, 263)
    Me.TxtOdsetki.Name = "TxtOdsetki"
    Me.TxtOdsetki.Size = New System.Drawing.Size(103, 23)
    Me.TxtOdsetki.TabIndex = 7
    Me.TxtOdsetki.Text = "0,00"
    Me.TxtOdsetki.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblOdsetki
    '
    Me.LblOdsetki.Location = New System.Drawing.Point(19, 244)
    Me.LblOdsetki.Name = "LblOdsetki"
    Me.LblOdsetki.Size = New System.Drawing.Size(100, 19)
    Me.LblOdsetki.TabIndex = 6
    Me.LblOdsetki.Text = "Odsetki:"
    Me.LblOdsetki.TextAlign = System.Drawing.ContentAlignment.BottomRight
    '
    'TxtNaleznoscGlowna
    '
    Me.TxtNaleznoscGlowna.BackColor = System.Drawing.SystemColors.Window
    Me.TxtNaleznoscGlowna.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtNaleznoscGlowna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.TxtNaleznoscGlowna.Location = New System.Drawing.Point(16, 189)
    Me.TxtNaleznoscGlowna.Name = "TxtNaleznoscGlowna"
    Me.TxtNaleznoscGlowna.Size = New System.Drawing.Size(103, 23)
    Me.TxtNaleznoscGlowna.TabIndex = 5
    Me.TxtNaleznoscGlowna.Text = "0,00"
    Me.TxtNaleznoscGlowna.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblNaleznoscGlowna
    '
    Me.LblNaleznoscGlowna.Location = New System.Drawing.Point(15, 170)
    Me.LblNaleznoscGlowna.Name = "LblNaleznoscGlowna"
    Me.LblNaleznoscGlowna.Size = New System.Drawing.Size(104, 19)
    Me.LblNaleznoscGlowna.TabIndex = 4
    Me.LblNaleznoscGlowna.Text = "Saldo nal. gł."
    Me.LblNaleznoscGlowna.TextAlign = System.Drawing.ContentAlignment.BottomRight
    '
    'LblOkres
    '
    Me.LblOkres.Location = New System.Drawing.Point(16, 27)
    Me.LblOkres.Name = "LblOkres"
    Me.LblOkres.Size = New System.Drawing.Size(112, 19)
    Me.LblOkres.TabIndex = 3
    Me.LblOkres.Text = "Okres:"
    '
    'CboOkres
    '
    Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOkres.Location = New System.Drawing.Point(16, 46)
    Me.CboOkres.Name = "CboOkres"
    Me.CboOkres.Size = New System.Drawing.Size(103, 24)
    Me.CboOkres.TabIndex = 2
    '
    'TxtSaldo
    '
    Me.TxtSaldo.BackColor = System.Drawing.SystemColors.Window
    Me.TxtSaldo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.TxtSaldo.Location = New System.Drawing.Point(16, 115)
    Me.TxtSaldo.Name = "TxtSaldo"
    Me.TxtSaldo.Size = New System.Drawing.Size(103, 23)
    Me.TxtSaldo.TabIndex = 1
    Me.TxtSaldo.Text = "0,00"
    Me.TxtSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblSaldo
    '
    Me.lblSaldo.Location = New System.Drawing.Point(15, 95)
    Me.lblSaldo.Name = "lblSaldo"
    Me.lblSaldo.Size = New System.Drawing.Size(104, 20)
    Me.lblSaldo.TabIndex = 0
    Me.lblSaldo.Text = "Niedopłata"
    Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.BottomRight
    '
    'GBoxTab
    '
    Me.GBoxTab.Controls.Add(Me.Tab)
    Me.GBoxTab.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxTab.Location = New System.Drawing.Point(0, 0)
    Me.GBoxTab.Name = "GBoxTab"
    Me.GBoxTab.Size = New System.Drawing.Size(771, 465)
    Me.GBoxTab.TabIndex = 1
    Me.GBoxTab.TabStop = False
    '
    'Tab
    '
    Me.Tab.Controls.Add(Me.TabNieRozliczone)
    Me.Tab.Controls.Add(Me.TabRozliczone)
    Me.Tab.Controls.Add(Me.TabOdsetki)
    Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Tab.Location = New System.Drawing.Point(3, 18)
    Me.Tab.Name = "Tab"
    Me.Tab.SelectedIndex = 0
    Me.Tab.Size = New System.Drawing.Size(765, 444)
    Me.Tab.TabIndex = 0
    '
    'TabNieRozliczone
    '
    Me.TabNieRozliczone.Controls.Add(Me.GBoxNieRozliczone)
    Me.TabNieRozliczone.Location = New System.Drawing.Point(4, 25)
    Me.TabNieRozliczone.Name = "TabNieRozliczone"
    Me.TabNieRozliczone.Size = New System.Drawing.Size(757, 415)
    Me.TabNieRozliczone.TabIndex = 0
    Me.TabNieRozliczone.Text = "Nie rozliczone"
    '
    'GBoxNieRozliczone
    '
    Me.GBoxNieRozliczone.Controls.Add(Me.CtlPozycjaRozrachunkuWn)
    Me.GBoxNieRozliczone.Controls.Add(Me.CtlRozrachunekMaData)
    Me.GBoxNieRozliczone.Controls.Add(Me.LblListVMa)
    Me.GBoxNieRozliczone.Controls.Add(Me.ListVMa)
    Me.GBoxNieRozliczone.Controls.Add(Me.LblListVPozycjeWn)
    Me.GBoxNieRozliczone.Controls.Add(Me.ListVPozycjeWn)
    Me.GBoxNieRozliczone.Controls.Add(Me.LblListVWn)
    Me.GBoxNieRozliczone.Controls.Add(Me.ListVWn)
    Me.GBoxNieRozliczone.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxNieRozliczone.Location = New System.Drawing.Point(0, 0)
    Me.GBoxNieRozliczone.Name = "GBoxNieRozliczone"
    Me.GBoxNieRozliczone.Size = New System.Drawing.Size(757, 415)
    Me.GBoxNieRozliczone.TabIndex = 0
    Me.GBoxNieRozliczone.TabStop = False
    '
    'CtlPozycjaRozrachunkuWn
    '
    Me.CtlPozycjaRozrachunkuWn.Item = Nothing
    Me.CtlPozycjaRozrachunkuWn.Location = New System.Drawing.Point(254, 220)
    Me.CtlPozycjaRozrachunkuWn.MaxKwota = New Decimal(New Integer() {-1, -1, -1, 0})
    Me.CtlPozycjaRozrachunkuWn.MinKwota = New Decimal(New Integer() {0, 0, 0, 0})
    Me.CtlPozycjaRozrachunkuWn.Name = "CtlPozycjaRozrachunkuWn"
    Me.CtlPozycjaRozrachunkuWn.Size = New System.Drawing.Size(102, 23)
    Me.CtlPozycjaRozrachunkuWn.TabIndex = 7
    '
    'CtlRozrachunekMaData
    '
    Me.CtlRozrachunekMaData.Item = Nothing
    Me.CtlRozrachunekMaData.Location = New System.Drawing.Point(166, 343)
    Me.CtlRozrachunekMaData.Name = "CtlRozrachunekMaData"
    Me.CtlRozrachunekMaData.Size = New System.Drawing.Size(106, 23)
    Me.CtlRozrachunekMaData.TabIndex = 6
    '
    'LblListVMa
    '
    Me.LblListVMa.Location = New System.Drawing.Point(0, 297)
    Me.LblListVMa.Name = "LblListVMa"
    Me.LblListVMa.Size = New System.Drawing.Size(434, 19)
    Me.LblListVMa.TabIndex = 5
    Me.LblListVMa.Text = "Wpłaty / uznania nie zarachowane"
    '
    'ListVMa
    '
    Me.ListVMa.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHMaOds, Me.CHMaNrDokumentu, Me.CHMaDataZaplaty, Me.CHMaKwota, Me.CHMaDataDokumentu, Me.CHMaOpis})
    Me.ListVMa.ContextMenu = Me.CtxMnuListVMa
    Me.ListVMa.FullRowSelect = True
    Me.ListVMa.HideSelection = False
    Me.ListVMa.Location = New System.Drawing.Point(3, 317)
    Me.ListVMa.MultiSelect = False
    Me.ListVMa.Name = "ListVMa"
    Me.ListVMa.Size = New System.Drawing.Size(748, 92)
    Me.ListVMa.SmallImageList = Me.ImgListWnMa
    Me.ListVMa.TabIndex = 4
    Me.ListVMa.UseCompatibleStateImageBehavior = False
    Me.ListVMa.View = System.Windows.Forms.View.Details
    '
    'CHMaOds
    '
    Me.CHMaOds.Text = "Ods."
    Me.CHMaOds.Width = 50
    '
    'CHMaNrDokumentu
    '
    Me.CHMaNrDokumentu.Text = "Nr dokumentu"
    Me.CHMaNrDokumentu.Width = 110
    '
    'CHMaDataZaplaty
    '
    Me.CHMaDataZaplaty.Text = "Data zapł."
    Me.CHMaDataZaplaty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHMaDataZaplaty.Width = 90
    '
    'CHMaKwota
    '
    Me.CHMaKwota.Text = "Kwota"
    Me.CHMaKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHMaKwota.Width = 90
    '
    'CHMaDataDokumentu
    '
    Me.CHMaDataDokumentu.Text = "Data dok."
    Me.CHMaDataDokumentu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHMaDataDokumentu.Width = 90
    '
    'CHMaOpis
    '
    Me.CHMaOpis.Text = "Opis"
    Me.CHMaOpis.Width = 140
    '
    'CtxMnuListVMa
    '
    Me.CtxMnuListVMa.ImageList = Me.IListCtx
    Me.CtxMnuListVMa.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVMaAddOds, Me.CtxMnuListVMaDeleteOds, Me.CtxMnuListVMaSep01, Me.CtxMnuListVMaAddZap, Me.CtxMnuListVMaSep02, Me.CtxMnuListVMaAddZapCz})
    '
    'IListCtx
    '
    Me.IListCtx.ImageStream = CType(resources.GetObject("IListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.IListCtx.TransparentColor = System.Drawing.Color.Transparent
    Me.IListCtx.Images.SetKeyName(0, "")
    Me.IListCtx.Images.SetKeyName(1, "")
    Me.IListCtx.Images.SetKeyName(2, "")
    Me.IListCtx.Images.SetKeyName(3, "")
    Me.IListCtx.Images.SetKeyName(4, "")
    Me.IListCtx.Images.SetKeyName(5, "")
    Me.IListCtx.Images.SetKeyName(6, "")
    Me.IListCtx.Images.SetKeyName(7, "")
    Me.IListCtx.Images.SetKeyName(8, "")
    Me.IListCtx.Images.SetKeyName(9, "Print16.ico")
    '
    'CtxMnuListVMaAddOds
    '
    Me.CtxMnuListVMaAddOds.ImageIndex = 1
    Me.CtxMnuListVMaAddOds.Index = 0
    Me.CtxMnuListVMaAddOds.OwnerDraw = True
    Me.CtxMnuListVMaAddOds.Tag = "ADDODSETKIMA"
    Me.CtxMnuListVMaAddOds.Text = "Naliczaj odsetki"
    '
    'CtxMnuListVMaDeleteOds
    '
    Me.CtxMnuListVMaDeleteOds.ImageIndex = 3
    Me.CtxMnuListVMaDeleteOds.Index = 1
    Me.CtxMnuListVMaDeleteOds.OwnerDraw = True
    Me.CtxMnuListVMaDeleteOds.Tag = "DELETEODSETKI"
    Me.CtxMnuListVMaDeleteOds.Text = "Nie naliczaj odsetek"
    '
    'CtxMnuListVMaSep01
    '
    Me.CtxMnuListVMaSep01.Index = 2
    Me.CtxMnuListVMaSep01.Tag = ""
    Me.CtxMnuListVMaSep01.Text = "-"
    '
    'CtxMnuListVMaAddZap
    '
    Me.CtxMnuListVMaAddZap.ImageIndex = 2
    Me.CtxMnuListVMaAddZap.Index = 3
    Me.CtxMnuListVMaAddZap.OwnerDraw = True
    Me.CtxMnuListVMaAddZap.Tag = "ZALICZ"
    Me.CtxMnuListVMaAddZap.Text = "Zalicz zapłatę na ..."
    '
    'CtxMnuListVMaSep02
    '
    Me.CtxMnuListVMaSep02.Index = 4
    Me.CtxMnuListVMaSep02.Tag = ""
    Me.CtxMnuListVMaSep02.Text = "-"
    '
    'CtxMnuListVMaAddZapCz
    '
    Me.CtxMnuListVMaAddZapCz.ImageIndex = 2
    Me.CtxMnuListVMaAddZapCz.Index = 5
    Me.CtxMnuListVMaAddZapCz.OwnerDraw = True
    Me.CtxMnuListVMaAddZapCz.Tag = "ZALICZCZ"
    Me.CtxMnuListVMaAddZapCz.Text = "Zalicz częściowo na"
    '
    'ImgListWnMa
    '
    Me.ImgListWnMa.ImageStream = CType(resources.GetObject("ImgListWnMa.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListWnMa.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListWnMa.Images.SetKeyName(0, "")
    Me.ImgListWnMa.Images.SetKeyName(1, "")
    Me.ImgListWnMa.Images.SetKeyName(2, "")
    Me.ImgListWnMa.Images.SetKeyName(3, "")
    Me.ImgListWnMa.Images.SetKeyName(4, "")
    '
    'LblListVPozycjeWn
    '
    Me.LblListVPozycjeWn.Location = New System.Drawing.Point(0, 172)
    Me.LblListVPozycjeWn.Name = "LblListVPozycjeWn"
    Me.LblListVPozycjeWn.Size = New System.Drawing.Size(656, 18)
    Me.LblListVPozycjeWn.TabIndex = 3
    Me.LblListVPozycjeWn.Text = "Zapłaty do dokumentu nr: "
    '
    'ListVPozycjeWn
    '
    Me.ListVPozycjeWn.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHPozWnOds, Me.CHPozWnNrDokumentu, Me.CHPozWnDataDokumentu, Me.CHPozWnDataZaplaty, Me.CHPozWnKwota, Me.CHPozWnKwotaOdsetek, Me.CHPozWnNotaOds})
    Me.ListVPozycjeWn.ContextMenu = Me.CtxMnuPozycjeWn
    Me.ListVPozycjeWn.FullRowSelect = True
    Me.ListVPozycjeWn.HideSelection = False
    Me.ListVPozycjeWn.Location = New System.Drawing.Point(3, 193)
    Me.ListVPozycjeWn.MultiSelect = False
    Me.ListVPozycjeWn.Name = "ListVPozycjeWn"
    Me.ListVPozycjeWn.Size = New System.Drawing.Size(748, 101)
    Me.ListVPozycjeWn.SmallImageList = Me.ImgListWnMa
    Me.ListVPozycjeWn.TabIndex = 2
    Me.ListVPozycjeWn.UseCompatibleStateImageBehavior = False
    Me.ListVPozycjeWn.View = System.Windows.Forms.View.Details
    '
    'CHPozWnOds
    '
    Me.CHPozWnOds.Text = "Ods."
    Me.CHPozWnOds.Width = 50
    '
    'CHPozWnNrDokumentu
    '
    Me.CHPozWnNrDokumentu.Text = "Nr dokumentu"
    Me.CHPozWnNrDokumentu.Width = 110
    '
    'CHPozWnDataZaplaty
    '
    Me.CHPozWnDataZaplaty.Text = "Data zapł."
    Me.CHPozWnDataZaplaty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHPozWnDataZaplaty.Width = 90
    '
    'CHPozWnKwota
    '
    Me.CHPozWnKwota.Text = "Kwota"
    Me.CHPozWnKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHPozWnKwota.Width = 90
    '
    'CHPozWnKwotaOdsetek
    '
    Me.CHPozWnKwotaOdsetek.Text = "Odsetki"
    Me.CHPozWnKwotaOdsetek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHPozWnKwotaOdsetek.Width = 90
    '
    'CHPozWnNotaOds
    '
    Me.CHPozWnNotaOds.Text = "Nota odsetkowa"
    Me.CHPozWnNotaOds.Width = 130
    '
    'CtxMnuPozycjeWn
    '
    Me.CtxMnuPozycjeWn.ImageList = Me.IListCtx
    Me.CtxMnuPozycjeWn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPozycjeWnAddOds, Me.CtxMnuPozycjeWnDeleteOds, Me.CtxMnuPozycjeWnNota, Me.CtxMnuPozycjeWnSep01, Me.CtxMnuPozycjeWnDelete})
    '
    'CtxMnuPozycjeWnAddOds
    '
    Me.CtxMnuPozycjeWnAddOds.ImageIndex = 1
    Me.CtxMnuPozycjeWnAddOds.Index = 0
    Me.CtxMnuPozycjeWnAddOds.OwnerDraw = True
    Me.CtxMnuPozycjeWnAddOds.Tag = "ADDODSETKIPOZWN"
    Me.CtxMnuPozycjeWnAddOds.Text = "Naliczaj odsetki"
    '
    'CtxMnuPozycjeWnDeleteOds
    '
    Me.CtxMnuPozycjeWnDeleteOds.ImageIndex = 3
    Me.CtxMnuPozycjeWnDeleteOds.Index = 1
    Me.CtxMnuPozycjeWnDeleteOds.OwnerDraw = True
    Me.CtxMnuPozycjeWnDeleteOds.Tag = "DELETEODSETKI"
    Me.CtxMnuPozycjeWnDeleteOds.Text = "Nie naliczaj odsetek"
    '
    'CtxMnuPozycjeWnNota
    '
    Me.CtxMnuPozycjeWnNota.ImageIndex = 4
    Me.CtxMnuPozycjeWnNota.Index = 2
    Me.CtxMnuPozycjeWnNota.OwnerDraw = True
    Me.CtxMnuPozycjeWnNota.Tag = "NOTA"
    Me.CtxMnuPozycjeWnNota.Text = "Nota odsetkowa"
    '
    'CtxMnuPozycjeWnSep01
    '
    Me.CtxMnuPozycjeWnSep01.Index = 3
    Me.CtxMnuPozycjeWnSep01.Tag = ""
    Me.CtxMnuPozycjeWnSep01.Text = "-"
    '
    'CtxMnuPozycjeWnDelete
    '
    Me.CtxMnuPozycjeWnDelete.ImageIndex = 0
    Me.CtxMnuPozycjeWnDelete.Index = 4
    Me.CtxMnuPozycjeWnDelete.OwnerDraw = True
    Me.CtxMnuPozycjeWnDelete.Tag = "DELETE"
    Me.CtxMnuPozycjeWnDelete.Text = "Anuluj zapłatę"
    '
    'LblListVWn
    '
    Me.LblListVWn.Location = New System.Drawing.Point(0, 11)
    Me.LblListVWn.Name = "LblListVWn"
    Me.LblListVWn.Size = New System.Drawing.Size(434, 18)
    Me.LblListVWn.TabIndex = 1
    Me.LblListVWn.Text = "Dokumenty nie rozliczone"
    '
    'ListVWn
    '
    Me.ListVWn.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHWnOdsetki, Me.CHWnNrDokumentu, Me.CHWnTerminPlatnosci, Me.CHWnDoZaplaty, Me.CHWnDataDokumentu, Me.CHWnKwotaOdsetek, Me.CHWnDataOdsetek})
    Me.ListVWn.ContextMenu = Me.CtxMnuListVWn
    Me.ListVWn.FullRowSelect = True
    Me.ListVWn.HideSelection = False
    Me.ListVWn.Location = New System.Drawing.Point(3, 32)
    Me.ListVWn.MultiSelect = False
    Me.ListVWn.Name = "ListVWn"
    Me.ListVWn.Size = New System.Drawing.Size(748, 137)
    Me.ListVWn.SmallImageList = Me.ImgListWnMa
    Me.ListVWn.TabIndex = 0
    Me.ListVWn.UseCompatibleStateImageBehavior = False
    Me.ListVWn.View = System.Windows.Forms.View.Details
    '
    'CHWnOdsetki
    '
    Me.CHWnOdsetki.Text = "Ods."
    Me.CHWnOdsetki.Width = 50
    '
    'CHWnNrDokumentu
    '
    Me.CHWnNrDokumentu.Text = "Nr dokumentu"
    Me.CHWnNrDokumentu.Width = 150
    '
    'CHWnTerminPlatnosci
    '
    Me.CHWnTerminPlatnosci.Text = "Termin pł."
    Me.CHWnTerminPlatnosci.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHWnTerminPlatnosci.Width = 90
    '
    'CHWnDoZaplaty
    '
    Me.CHWnDoZaplaty.Text = "Do zapłaty"
    Me.CHWnDoZaplaty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHWnDoZaplaty.Width = 90
    '
    'CHWnDataDokumentu
    '
    Me.CHWnDataDokumentu.Text = "Data dok."
    Me.CHWnDataDokumentu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHWnDataDokumentu.Width = 90
    '
    'CHWnKwotaOdsetek
    '
    Me.CHWnKwotaOdsetek.Text = "Odsetki"
    Me.CHWnKwotaOdsetek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHWnKwotaOdsetek.Width = 80
    '
    'CHWnDataOdsetek
    '
    Me.CHWnDataOdsetek.Text = "Data ods."
    Me.CHWnDataOdsetek.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHWnDataOdsetek.Width = 90
    '
    'CtxMnuListVWn
    '
    Me.CtxMnuListVWn.ImageList = Me.IListCtx
    Me.CtxMnuListVWn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVWnAddOds, Me.CtxMnuListVWnDeleteOds})
    '
    'CtxMnuListVWnAddOds
    '
    Me.CtxMnuListVWnAddOds.ImageIndex = 1
    Me.CtxMnuListVWnAddOds.Index = 0
    Me.CtxMnuListVWnAddOds.OwnerDraw = True
    Me.CtxMnuListVWnAddOds.Tag = "ADDODSETKIWN"
    Me.CtxMnuListVWnAddOds.Text = "Licz odsetki"
    '
    'CtxMnuListVWnDeleteOds
    '
    Me.CtxMnuListVWnDeleteOds.ImageIndex = 3
    Me.CtxMnuListVWnDeleteOds.Index = 1
    Me.CtxMnuListVWnDeleteOds.OwnerDraw = True
    Me.CtxMnuListVWnDeleteOds.Tag = "DELETEODSETKI"
    Me.CtxMnuListVWnDeleteOds.Text = "Nie licz odsetek"
    '
    'TabRozliczone
    '
    Me.TabRozliczone.Controls.Add(Me.GBoxRozliczone)
    Me.TabRozliczone.Location = New System.Drawing.Point(4, 25)
    Me.TabRozliczone.Name = "TabRozliczone"
    Me.TabRozliczone.Size = New System.Drawing.Size(757, 415)
    Me.TabRozliczone.TabIndex = 1
    Me.TabRozliczone.Text = "Rozliczone"
    '
    'GBoxRozliczone
    '
    Me.GBoxRozliczone.Controls.Add(Me.LblListVRozliczonePozycje)
    Me.GBoxRozliczone.Controls.Add(Me.ListVRozliczonePozycje)
    Me.GBoxRozliczone.Controls.Add(Me.lblListVRozliczone)
    Me.GBoxRozliczone.Controls.Add(Me.ListVRozliczone)
    Me.GBoxRozliczone.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxRozliczone.Location = New System.Drawing.Point(0, 0)
    Me.GBoxRozliczone.Name = "GBoxRozliczone"
    Me.GBoxRozliczone.Size = New System.Drawing.Size(757, 415)
    Me.GBoxRozliczone.TabIndex = 0
    Me.GBoxRozliczone.TabStop = False
    '
    'LblListVRozliczonePozycje
    '
    Me.LblListVRozliczonePozycje.Location = New System.Drawing.Point(3, 280)
    Me.LblListVRozliczonePozycje.Name = "LblListVRozliczonePozycje"
    Me.LblListVRozliczonePozycje.Size = New System.Drawing.Size(647, 18)
    Me.LblListVRozliczonePozycje.TabIndex = 7
    Me.LblListVRozliczonePozycje.Text = "Zapłaty do dokumentu nr: "
    '
    'ListVRozliczonePozycje
    '
    Me.ListVRozliczonePozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVRozliczonePozOds, Me.CHListVRozliczonePozNrDok, Me.CHListVRozliczonePozDataDok, Me.CHListVRozliczonePozData, Me.CHListVRozliczonePozKwota, Me.CHListVRozliczonePozOdsetki, Me.CHListVRozliczonePozNotaOds})
    Me.ListVRozliczonePozycje.ContextMenu = Me.CtxMnuPozycjeWn
    Me.ListVRozliczonePozycje.FullRowSelect = True
    Me.ListVRozliczonePozycje.HideSelection = False
    Me.ListVRozliczonePozycje.Location = New System.Drawing.Point(3, 301)
    Me.ListVRozliczonePozycje.MultiSelect = False
    Me.ListVRozliczonePozycje.Name = "ListVRozliczonePozycje"
    Me.ListVRozliczonePozycje.Size = New System.Drawing.Size(748, 108)
    Me.ListVRozliczonePozycje.SmallImageList = Me.ImgListRozliczone
    Me.ListVRozliczonePozycje.TabIndex = 6
    Me.ListVRozliczonePozycje.UseCompatibleStateImageBehavior = False
    Me.ListVRozliczonePozycje.View = System.Windows.Forms.View.Details
    '
    'CHListVRozliczonePozOds
    '
    Me.CHListVRozliczonePozOds.Text = "Ods."
    Me.CHListVRozliczonePozOds.Width = 50
    '
    'CHListVRozliczonePozNrDok
    '
    Me.CHListVRozliczonePozNrDok.Text = "Nr dokumentu"
    Me.CHListVRozliczonePozNrDok.Width = 160
    '
    'CHListVRozliczonePozDataDok
    '
    Me.CHListVRozliczonePozDataDok.Text = "Data dok."
    Me.CHListVRozliczonePozDataDok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHListVRozliczonePozDataDok.Width = 90
    '
    'CHListVRozliczonePozData
    '
    Me.CHListVRozliczonePozData.Text = "Data zapł."
    Me.CHListVRozliczonePozData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHListVRozliczonePozData.Width = 90
    '
    'CHListVRozliczonePozKwota
    '
    Me.CHListVRozliczonePozKwota.Text = "Kwota"
    Me.CHListVRozliczonePozKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHListVRozliczonePozKwota.Width = 90
    '
    'CHListVRozliczonePozOdsetki
    '
    Me.CHListVRozliczonePozOdsetki.Text = "Odsetki"
    Me.CHListVRozliczonePozOdsetki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHListVRozliczonePozOdsetki.Width = 90
    '
    'CHListVRozliczonePozNotaOds
    '
    Me.CHListVRozliczonePozNotaOds.Text = "Nota odsetkowa"
    Me.CHListVRozliczonePozNotaOds.Width = 140
    '
    'ImgListRozliczone
    '
    Me.ImgListRozliczone.ImageStream = CType(resources.GetObject("ImgListRozliczone.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListRozliczone.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListRozliczone.Images.SetKeyName(0, "")
    Me.ImgListRozliczone.Images.SetKeyName(1, "")
    Me.ImgListRozliczone.Images.SetKeyName(2, "")
    '
    'lblListVRozliczone
    '
    Me.lblListVRozliczone.Location = New System.Drawing.Point(3, 11)
    Me.lblListVRozliczone.Name = "lblListVRozliczone"
    Me.lblListVRozliczone.Size = New System.Drawing.Size(329, 18)
    Me.lblListVRozliczone.TabIndex = 5
    Me.lblListVRozliczone.Text = "Dokumenty rozliczone"
    '
    'ListVRozliczone
    '
    Me.ListVRozliczone.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVRozliczoneOds, Me.CHListVRozliczoneNrDok, Me.CHListVRozliczoneTermin, Me.CHListVRozliczoneKwota, Me.CHListVRozliczoneDataDok})
    Me.ListVRozliczone.FullRowSelect = True
    Me.ListVRozliczone.HideSelection = False
    Me.ListVRozliczone.Location = New System.Drawing.Point(3, 32)
    Me.ListVRozliczone.MultiSelect = False
    Me.ListVRozliczone.Name = "ListVRozliczone"
    Me.ListVRozliczone.Size = New System.Drawing.Size(748, 231)
    Me.ListVRozliczone.SmallImageList = Me.ImgListRozliczone
    Me.ListVRozliczone.TabIndex = 4
    Me.ListVRozliczone.UseCompatibleStateImageBehavior = False
    Me.ListVRozliczone.View = System.Windows.Forms.View.Details
    '
    'CHListVRozliczoneOds
    '
    Me.CHListVRozliczoneOds.Text = "Ods."
    Me.CHListVRozliczoneOds.Width = 50
    '
    'CHListVRozliczoneNrDok
    '
    Me.CHListVRozliczoneNrDok.Text = "Nr dokumentu"
    Me.CHListVRozliczoneNrDok.Width = 160
    '
    'CHListVRozliczoneTermin
    '
    Me.CHListVRozliczoneTermin.Text = "Termin pł."
    Me.CHListVRozliczoneTermin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHListVRozliczoneTermin.Width = 100
    '
    'CHListVRozliczoneKwota
    '
    Me.CHListVRozliczoneKwota.Text = "Kwota"
    Me.CHListVRozliczoneKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHListVRozliczoneKwota.Width = 100
    '
    'CHListVRozliczoneDataDok
    '
    Me.CHListVRozliczoneDataDok.Text = "Data dok."
    Me.CHListVRozliczoneDataDok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHListVRozliczoneDataDok.Width = 100
    '
    'TabOdsetki
    '
    Me.TabOdsetki.Controls.Add(Me.GBoxOdsetki)
    Me.TabOdsetki.Location = New System.Drawing.Point(4, 25)
    Me.TabOdsetki.Name = "TabOdsetki"
    Me.TabOdsetki.Size = New System.Drawing.Size(757, 415)
    Me.TabOdsetki.TabIndex = 2
    Me.TabOdsetki.Text = "Odsetki"
    '
    'GBoxOdsetki
    '
    Me.GBoxOdsetki.Controls.Add(Me.ListVNotyTak)
    Me.GBoxOdsetki.Controls.Add(Me.Label1)
    Me.GBoxOdsetki.Controls.Add(Me.ListVNotyNie)
    Me.GBoxOdsetki.Controls.Add(Me.LblOdsetkiNie)
    Me.GBoxOdsetki.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxOdsetki.Location = New System.Drawing.Point(0, 0)
    Me.GBoxOdsetki.Name = "GBoxOdsetki"
    Me.GBoxOdsetki.Size = New System.Drawing.Size(757, 415)
    Me.GBoxOdsetki.TabIndex = 0
    Me.GBoxOdsetki.TabStop = False
    '
    'ListVNotyTak
    '
    Me.ListVNotyTak.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
    Me.ListVNotyTak.ContextMenu = Me.CtxMnuNotyTak
    Me.ListVNotyTak.FullRowSelect = True
    Me.ListVNotyTak.HideSelection = False
    Me.ListVNotyTak.Location = New System.Drawing.Point(3, 258)
    Me.ListVNotyTak.MultiSelect = False
    Me.ListVNotyTak.Name = "ListVNotyTak"
    Me.ListVNotyTak.Size = New System.Drawing.Size(748, 151)
    Me.ListVNotyTak.SmallImageList = Me.ImgListRozliczone
    Me.ListVNotyTak.TabIndex = 9
    Me.ListVNotyTak.UseCompatibleStateImageBehavior = False
    Me.ListVNotyTak.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "Nr noty"
    Me.ColumnHeader1.Width = 120
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "Data"
    Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.ColumnHeader2.Width = 110
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "Treść"
    Me.ColumnHeader3.Width = 210
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "Kwota"
    Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader4.Width = 100
    '
    'CtxMnuNotyTak
    '
    Me.CtxMnuNotyTak.ImageList = Me.ImgListNoty
    Me.CtxMnuNotyTak.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNotyTakDelete, Me.CtxMnuNotyTakSep01, Me.CtxMnuNotyTakPrintNota, Me.CtxMnuNotyTakPrintNoty})
    '
    'ImgListNoty
    '
    Me.ImgListNoty.ImageStream = CType(resources.GetObject("ImgListNoty.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListNoty.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListNoty.Images.SetKeyName(0, "")
    Me.ImgListNoty.Images.SetKeyName(1, "")
    Me.ImgListNoty.Images.SetKeyName(2, "")
    Me.ImgListNoty.Images.SetKeyName(3, "Print16.ico")
    '
    'CtxMnuNotyTakDelete
    '
    Me.CtxMnuNotyTakDelete.ImageIndex = 2
    Me.CtxMnuNotyTakDelete.Index = 0
    Me.CtxMnuNotyTakDelete.OwnerDraw = True
    Me.CtxMnuNotyTakDelete.Tag = "DELETENOTATAK"
    Me.CtxMnuNotyTakDelete.Text = "Usuń"
    '
    'CtxMnuNotyTakSep01
    '
    Me.CtxMnuNotyTakSep01.Index = 1
    Me.CtxMnuNotyTakSep01.Tag = ""
    Me.CtxMnuNotyTakSep01.Text = "-"
    '
    'CtxMnuNotyTakPrintNota
    '
    Me.CtxMnuNotyTakPrintNota.ImageIndex = 3
    Me.CtxMnuNotyTakPrintNota.Index = 2
    Me.CtxMnuNotyTakPrintNota.OwnerDraw = True
    Me.CtxMnuNotyTakPrintNota.Tag = "PRINTNOTA"
    Me.CtxMnuNotyTakPrintNota.Text = "Drukuj zaznaczony dokument"
    '
    'CtxMnuNotyTakPrintNoty
    '
    Me.CtxMnuNotyTakPrintNoty.Index = 3
    Me.CtxMnuNotyTakPrintNoty.Tag = "PRINTNOTY"
    Me.CtxMnuNotyTakPrintNoty.Text = "Drukuj zbiorcze noty"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(3, 237)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(267, 18)
    Me.Label1.TabIndex = 8
    Me.Label1.Text = "Odsetki zaksięgowane"
    '
    'ListVNotyNie
    '
    Me.ListVNotyNie.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHOdsetkiNrNoty, Me.CHOdsetkiData, Me.CHOdsetkiTresc, Me.CHOdsetkiKwota})
    Me.ListVNotyNie.ContextMenu = Me.CtxMnuNoty
    Me.ListVNotyNie.FullRowSelect = True
    Me.ListVNotyNie.HideSelection = False
    Me.ListVNotyNie.Location = New System.Drawing.Point(3, 32)
    Me.ListVNotyNie.MultiSelect = False
    Me.ListVNotyNie.Name = "ListVNotyNie"
    Me.ListVNotyNie.Size = New System.Drawing.Size(748, 199)
    Me.ListVNotyNie.SmallImageList = Me.ImgListRozliczone
    Me.ListVNotyNie.TabIndex = 7
    Me.ListVNotyNie.UseCompatibleStateImageBehavior = False
    Me.ListVNotyNie.View = System.Windows.Forms.View.Details
    '
    'CHOdsetkiNrNoty
    '
    Me.CHOdsetkiNrNoty.Text = "Nr noty"
    Me.CHOdsetkiNrNoty.Width = 120
    '
    'CHOdsetkiData
    '
    Me.CHOdsetkiData.Text = "Data"
    Me.CHOdsetkiData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHOdsetkiData.Width = 110
    '
    'CHOdsetkiTresc
    '
    Me.CHOdsetkiTresc.Text = "Treść"
    Me.CHOdsetkiTresc.Width = 210
    '
    'CHOdsetkiKwota
    '
    Me.CHOdsetkiKwota.Text = "Kwota"
    Me.CHOdsetkiKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.CHOdsetkiKwota.Width = 100
    '
    'CtxMnuNoty
    '
    Me.CtxMnuNoty.ImageList = Me.IListCtx
    Me.CtxMnuNoty.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNotyNew, Me.CtxMnuNotyOpen, Me.CtxMnuNotySep01, Me.CtxMnuNotyDelete, Me.CtxMnuNotySep02, Me.CtxMnuNotyPrintNota, Me.CtxMnuNotyPrintNoty, Me.CtxMnuNotySep03, Me.CtxMnuNotyKsieguj})
    '
    'CtxMnuNotyNew
    '
    Me.CtxMnuNotyNew.ImageIndex = 5
    Me.CtxMnuNotyNew.Index = 0
    Me.CtxMnuNotyNew.OwnerDraw = True
    Me.CtxMnuNotyNew.Tag = "NEW"
    Me.CtxMnuNotyNew.Text = "Nowa nota odsetkowa"
    '
    'CtxMnuNotyOpen
    '
    Me.CtxMnuNotyOpen.ImageIndex = 6
    Me.CtxMnuNotyOpen.Index = 1
    Me.CtxMnuNotyOpen.OwnerDraw = True
    Me.CtxMnuNotyOpen.Tag = "OPEN"
    Me.CtxMnuNotyOpen.Text = "Edycja ..."
    '
    'CtxMnuNotySep01
    '
    Me.CtxMnuNotySep01.Index = 2
    Me.CtxMnuNotySep01.Tag = ""
    Me.CtxMnuNotySep01.Text = "-"
    '
    'CtxMnuNotyDelete
    '
    Me.CtxMnuNotyDelete.ImageIndex = 7
    Me.CtxMnuNotyDelete.Index = 3
    Me.CtxMnuNotyDelete.OwnerDraw = True
    Me.CtxMnuNotyDelete.Tag = "DELETE"
    Me.CtxMnuNotyDelete.Text = "Usuń"
    '
    'CtxMnuNotySep02
    '
    Me.CtxMnuNotySep02.Index = 4
    Me.CtxMnuNotySep02.Tag = ""
    Me.CtxMnuNotySep02.Text = "-"
    '
    'CtxMnuNotyPrintNota
    '
    Me.CtxMnuNotyPrintNota.ImageIndex = 9
    Me.CtxMnuNotyPrintNota.Index = 5
    Me.CtxMnuNotyPrintNota.OwnerDraw = True
    Me.CtxMnuNotyPrintNota.Tag = "PRINTNOTA"
    Me.CtxMnuNotyPrintNota.Text = "Drukuj zaznaczony dokument"
    '
    'CtxMnuNotyPrintNoty
    '
    Me.CtxMnuNotyPrintNoty.ImageIndex = 9
    Me.CtxMnuNotyPrintNoty.Index = 6
    Me.CtxMnuNotyPrintNoty.OwnerDraw = True
    Me.CtxMnuNotyPrintNoty.Tag = "PRINTNOTY"
    Me.CtxMnuNotyPrintNoty.Text = "Drukuj zbiorcze noty"
    '
    'CtxMnuNotySep03
    '
    Me.CtxMnuNotySep03.Index = 7
    Me.CtxMnuNotySep03.Tag = ""
    Me.CtxMnuNotySep03.Text = "-"
    '
    'CtxMnuNotyKsieguj
    '
    Me.CtxMnuNotyKsieguj.ImageIndex = 8
    Me.CtxMnuNotyKsieguj.Index = 8
    Me.CtxMnuNotyKsieguj.OwnerDraw = True
    Me.CtxMnuNotyKsieguj.Tag = "KSIEGUJ"
    Me.CtxMnuNotyKsieguj.Text = "Zaksięguj pod datą"
    '
    'LblOdsetkiNie
    '
    Me.LblOdsetkiNie.Location = New System.Drawing.Point(0, 11)
    Me.LblOdsetkiNie.Name = "LblOdsetkiNie"
    Me.LblOdsetkiNie.Size = New System.Drawing.Size(247, 18)
    Me.LblOdsetkiNie.TabIndex = 6
    Me.LblOdsetkiNie.Text = "Odsetki nie zaksięgowane"
    '
    'ImgListChk
    '
    Me.ImgListChk.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
    Me.ImgListChk.ImageSize = New System.Drawing.Size(16, 16)
    Me.ImgListChk.TransparentColor = System.Drawing.Color.Transparent
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.BtOdsetki)
    Me.GBox.Controls.Add(Me.BtRozlicz)
    Me.GBox.Controls.Add(Me.BtPrint)
    Me.GBox.Controls.Add(Me.LblOdsetki)
    Me.GBox.Controls.Add(Me.LblNaleznoscGlowna)
    Me.GBox.Controls.Add(Me.CboOkres)
    Me.GBox.Controls.Add(Me.LblOkres)
    Me.GBox.Controls.Add(Me.TxtNaleznoscGlowna)
    Me.GBox.Controls.Add(Me.TxtSaldo)
    Me.GBox.Controls.Add(Me.lblSaldo)
    Me.GBox.Controls.Add(Me.TxtOdsetki)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(138, 465)
    Me.GBox.TabIndex = 2
    Me.GBox.TabStop = False
    '
    'BtOdsetki
    '
    Me.BtOdsetki.Location = New System.Drawing.Point(16, 410)
    Me.BtOdsetki.Name = "BtOdsetki"
    Me.BtOdsetki.Size = New System.Drawing.Size(103, 42)
    Me.BtOdsetki.TabIndex = 10
    Me.BtOdsetki.Text = "Odsetki na dzisiaj"
    '
    'BtRozlicz
    '
    Me.BtRozlicz.Location = New System.Drawing.Point(15, 360)
    Me.BtRozlicz.Name = "BtRozlicz"
    Me.BtRozlicz.Size = New System.Drawing.Size(104, 26)
    Me.BtRozlicz.TabIndex = 9
    Me.BtRozlicz.Text = "Rozlicz"
    '
    'BtPrint
    '
    Me.BtPrint.Location = New System.Drawing.Point(15, 311)
    Me.BtPrint.Name = "BtPrint"
    Me.BtPrint.Size = New System.Drawing.Size(104, 26)
    Me.BtPrint.TabIndex = 8
    Me.BtPrint.Text = "Drukuj"
    '
    'PnlFill
    '
    Me.PnlFill.Controls.Add(Me.PnlRight)
    Me.PnlFill.Controls.Add(Me.PnlLeft)
    Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlFill.Location = New System.Drawing.Point(0, 0)
    Me.PnlFill.Name = "PnlFill"
    Me.PnlFill.Size = New System.Drawing.Size(909, 465)
    Me.PnlFill.TabIndex = 3
    '
    'PnlRight
    '
    Me.PnlRight.Controls.Add(Me.GBox)
    Me.PnlRight.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlRight.Location = New System.Drawing.Point(771, 0)
    Me.PnlRight.Name = "PnlRight"
    Me.PnlRight.Size = New System.Drawing.Size(138, 465)
    Me.PnlRight.TabIndex = 1
    '
    'PnlLeft
    '
    Me.PnlLeft.Controls.Add(Me.GBoxTab)
    Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.PnlLeft.Location = New System.Drawing.Point(0, 0)
    Me.PnlLeft.Name = "PnlLeft"
    Me.PnlLeft.Size = New System.Drawing.Size(771, 465)
    Me.PnlLeft.TabIndex = 0
    '
    'CHPozWnDataDokumentu
    '
    Me.CHPozWnDataDokumentu.Text = "Data dok."
    Me.CHPozWnDataDokumentu.Width = 90
    '
    'frmRozrachunkiKonta
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(909, 502)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmRozrachunkiKonta"
    Me.Text = "Rozrachunki konta"
    Me.PanelFill.ResumeLayout(False)
    Me.GBoxTab.ResumeLayout(False)
    Me.Tab.ResumeLayout(False)
    Me.TabNieRozliczone.ResumeLayout(False)
    Me.GBoxNieRozliczone.ResumeLayout(False)
    Me.TabRozliczone.ResumeLayout(False)
    Me.GBoxRozliczone.ResumeLayout(False)
    Me.TabOdsetki.ResumeLayout(False)
    Me.GBoxOdsetki.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.PnlFill.ResumeLayout(False)
    Me.PnlRight.ResumeLayout(False)
    Me.PnlLeft.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
End Class
