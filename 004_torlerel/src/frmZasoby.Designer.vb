<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmZasoby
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

    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents PnlTabs As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TreeVZasoby As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PnlListVTop As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PnlListVBottom As System.Windows.Forms.Panel
    Friend WithEvents CHLokalNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHLokalNr As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHLokalPlatnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.Label
    Friend WithEvents LblWrBrutto As System.Windows.Forms.Label
    Friend WithEvents ListVLokale As System.Windows.Forms.ListView
    Friend WithEvents ImgListTreeV As System.Windows.Forms.ImageList
    Friend WithEvents CboZestawSkladnikow As System.Windows.Forms.ComboBox
    Friend WithEvents PnlSkladnikiZestawy As System.Windows.Forms.Panel
    Friend WithEvents PnlSkladniki As System.Windows.Forms.Panel
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CHSkladnikNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents TbBtOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtExt As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnuExt As PVContextMenu
    Friend WithEvents CtxMnuPrint As PVContextMenu
    Friend WithEvents CtxMnuLokale As PVContextMenu
    Friend CtxMnuLokaleNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleDelete As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleExt As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokalePrint As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuZasoby As PVContextMenu
    Friend CtxMnuZasobyExt As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep02 As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend CtxMnuLokaleRozrachunki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuExtZmianaSkladnika As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuExtNaliczanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyLokale As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyLista As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyGlosy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyZb As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyDrukiWplat As torlerel.PVContextMenu.CMenuItem
    Friend CtcMnuPrintZasobyLiczniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyKorSer As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleNewAuto As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyLicznikiExport As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobyDokZewn As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobySep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep05 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleDokZewn As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyDokCzPowWlDok As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobySep01 As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CHLokalInfo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHLokalCecha As System.Windows.Forms.ColumnHeader
    Friend CtxMnuPrintZasobySep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobySep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobySep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyListaOb As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep06 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSendEmail As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobySep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobySendEmail As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuKoperty As PVContextMenu
    Friend CtxMnuKopertyC6 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKopertyC5 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKopertyDL As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyKoperty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuExtSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuExtAddOsoby As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintZasobyRejestrKw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleCreateEmail As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobyCreateEmail As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents TbBtFind As System.Windows.Forms.ToolBarButton
    Friend CtxMnuLokaleFindAndSelect As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuLokaleSep07 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuZasobyPrint As torlerel.PVContextMenu.CMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZasoby))
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBar = New System.Windows.Forms.ToolBar
        Me.TbBtOk = New System.Windows.Forms.ToolBarButton
        Me.TbBtSep01 = New System.Windows.Forms.ToolBarButton
        Me.TbBtClose = New System.Windows.Forms.ToolBarButton
        Me.TbBtSep02 = New System.Windows.Forms.ToolBarButton
        Me.TbBtExt = New System.Windows.Forms.ToolBarButton
        Me.CtxMnuExt = New PVContextMenu
        Me.CtxMnuExtZmianaSkladnika = New PVContextMenu.CMenuItem
        Me.CtxMnuExtNaliczanie = New PVContextMenu.CMenuItem
        Me.CtxMnuExtSep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuExtAddOsoby = New PVContextMenu.CMenuItem
        Me.TbBtPrint = New System.Windows.Forms.ToolBarButton
        Me.CtxMnuPrint = New PVContextMenu
        Me.CtxMnuPrintZasobyDokCzPowWlDok = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobySep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyLokale = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyLista = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyZb = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyRejestrKw = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobySep02 = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyListaOb = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyGlosy = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobySep03 = New PVContextMenu.CMenuItem
        Me.CtcMnuPrintZasobyLiczniki = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyLicznikiExport = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobySep04 = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyDrukiWplat = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyKorSer = New PVContextMenu.CMenuItem
        Me.CtxMnuPrintZasobyKoperty = New PVContextMenu.CMenuItem
        Me.TbBtFind = New System.Windows.Forms.ToolBarButton
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTabs = New System.Windows.Forms.Panel
        Me.PnlListVBottom = New System.Windows.Forms.Panel
        Me.PnlSkladniki = New System.Windows.Forms.Panel
        Me.ListVSkladniki = New System.Windows.Forms.ListView
        Me.CHSkladnikNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikJm = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikCena = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikVat = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.PnlSkladnikiZestawy = New System.Windows.Forms.Panel
        Me.CboZestawSkladnikow = New System.Windows.Forms.ComboBox
        Me.LblWrBrutto = New System.Windows.Forms.Label
        Me.TxtWrBrutto = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.PnlListVTop = New System.Windows.Forms.Panel
        Me.ListVLokale = New System.Windows.Forms.ListView
        Me.CHLokalNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHLokalNr = New System.Windows.Forms.ColumnHeader
        Me.CHLokalPlatnik = New System.Windows.Forms.ColumnHeader
        Me.CHLokalInfo = New System.Windows.Forms.ColumnHeader
        Me.CHLokalCecha = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuLokale = New PVContextMenu
        Me.CtxMnuLokaleNewAuto = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep04 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleNew = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleOpen = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleDelete = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep02 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleExt = New PVContextMenu.CMenuItem
        Me.CtxMnuLokalePrint = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep03 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleRozrachunki = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep05 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleDokZewn = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep06 = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSendEmail = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleCreateEmail = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleFindAndSelect = New PVContextMenu.CMenuItem
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.TreeVZasoby = New System.Windows.Forms.TreeView
        Me.CtxMnuZasoby = New PVContextMenu
        Me.CtxMnuZasobyExt = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobyPrint = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobySep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobyDokZewn = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobySep02 = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobySendEmail = New PVContextMenu.CMenuItem
        Me.CtxMnuZasobyCreateEmail = New PVContextMenu.CMenuItem
        Me.ImgListTreeV = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuKoperty = New PVContextMenu
        Me.CtxMnuKopertyC6 = New PVContextMenu.CMenuItem
        Me.CtxMnuKopertyC5 = New PVContextMenu.CMenuItem
        Me.CtxMnuKopertyDL = New PVContextMenu.CMenuItem
        Me.CtxMnuLokaleSep07 = New PVContextMenu.CMenuItem
        Me.PanelFill.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlTabs.SuspendLayout()
        Me.PnlListVBottom.SuspendLayout()
        Me.PnlSkladniki.SuspendLayout()
        Me.PnlSkladnikiZestawy.SuspendLayout()
        Me.PnlListVTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlTabs)
        Me.PanelFill.Controls.Add(Me.PnlTBar)
        Me.PanelFill.Size = New System.Drawing.Size(1046, 630)
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(1046, 32)
        Me.PnlTBar.TabIndex = 0
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbBtOk, Me.TbBtSep01, Me.TbBtClose, Me.TbBtSep02, Me.TbBtExt, Me.TbBtPrint, Me.TbBtFind})
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTb
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(1046, 28)
        Me.TBar.TabIndex = 0
        '
        'TbBtOk
        '
        Me.TbBtOk.ImageIndex = 0
        Me.TbBtOk.Name = "TbBtOk"
        Me.TbBtOk.Tag = "OK"
        Me.TbBtOk.ToolTipText = "Wybór"
        '
        'TbBtSep01
        '
        Me.TbBtSep01.Name = "TbBtSep01"
        Me.TbBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbBtClose
        '
        Me.TbBtClose.ImageIndex = 1
        Me.TbBtClose.Name = "TbBtClose"
        Me.TbBtClose.Tag = "CLOSE"
        Me.TbBtClose.ToolTipText = "Zamknij"
        '
        'TbBtSep02
        '
        Me.TbBtSep02.Name = "TbBtSep02"
        Me.TbBtSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbBtExt
        '
        Me.TbBtExt.DropDownMenu = Me.CtxMnuExt
        Me.TbBtExt.ImageIndex = 7
        Me.TbBtExt.Name = "TbBtExt"
        Me.TbBtExt.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TbBtExt.Tag = "EXT"
        Me.TbBtExt.ToolTipText = "Narzędzia"
        '
        'CtxMnuExt
        '
        Me.CtxMnuExt.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuExtZmianaSkladnika, Me.CtxMnuExtNaliczanie, Me.CtxMnuExtSep01, Me.CtxMnuExtAddOsoby})
        '
        'CtxMnuExtZmianaSkladnika
        '
        Me.CtxMnuExtZmianaSkladnika.Index = 0
        Me.CtxMnuExtZmianaSkladnika.Tag = "ZMIANASKLADNIKA"
        Me.CtxMnuExtZmianaSkladnika.Text = "Zmień parametry naliczeń"
        '
        'CtxMnuExtNaliczanie
        '
        Me.CtxMnuExtNaliczanie.Index = 1
        Me.CtxMnuExtNaliczanie.Tag = "NALICZANIE"
        Me.CtxMnuExtNaliczanie.Text = "Generowanie dokumentów naliczeń"
        '
        'CtxMnuExtSep01
        '
        Me.CtxMnuExtSep01.Index = 2
        Me.CtxMnuExtSep01.Tag = ""
        Me.CtxMnuExtSep01.Text = "-"
        '
        'CtxMnuExtAddOsoby
        '
        Me.CtxMnuExtAddOsoby.Index = 3
        Me.CtxMnuExtAddOsoby.Tag = "ADDOSOBY"
        Me.CtxMnuExtAddOsoby.Text = "Przypisz płatników do listy osób"
        '
        'TbBtPrint
        '
        Me.TbBtPrint.DropDownMenu = Me.CtxMnuPrint
        Me.TbBtPrint.ImageIndex = 5
        Me.TbBtPrint.Name = "TbBtPrint"
        Me.TbBtPrint.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TbBtPrint.Tag = "PRINT"
        Me.TbBtPrint.ToolTipText = "Drukuj"
        '
        'CtxMnuPrint
        '
        Me.CtxMnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPrintZasobyDokCzPowWlDok, Me.CtxMnuPrintZasobySep01, Me.CtxMnuPrintZasobyLokale, Me.CtxMnuPrintZasobyLista, Me.CtxMnuPrintZasobyZb, Me.CtxMnuPrintZasobyRejestrKw, Me.CtxMnuPrintZasobySep02, Me.CtxMnuPrintZasobyListaOb, Me.CtxMnuPrintZasobyGlosy, Me.CtxMnuPrintZasobySep03, Me.CtcMnuPrintZasobyLiczniki, Me.CtxMnuPrintZasobyLicznikiExport, Me.CtxMnuPrintZasobySep04, Me.CtxMnuPrintZasobyDrukiWplat, Me.CtxMnuPrintZasobyKorSer, Me.CtxMnuPrintZasobyKoperty})
        '
        'CtxMnuPrintZasobyDokCzPowWlDok
        '
        Me.CtxMnuPrintZasobyDokCzPowWlDok.Index = 0
        Me.CtxMnuPrintZasobyDokCzPowWlDok.Tag = "PRINTZASOBYDOKCZPOWWLDOK"
        Me.CtxMnuPrintZasobyDokCzPowWlDok.Text = "Dokumenty opłat lokalu"
        '
        'CtxMnuPrintZasobySep01
        '
        Me.CtxMnuPrintZasobySep01.Index = 1
        Me.CtxMnuPrintZasobySep01.Tag = ""
        Me.CtxMnuPrintZasobySep01.Text = "-"
        '
        'CtxMnuPrintZasobyLokale
        '
        Me.CtxMnuPrintZasobyLokale.Index = 2
        Me.CtxMnuPrintZasobyLokale.Tag = "PRINTZASOBYLOKALE"
        Me.CtxMnuPrintZasobyLokale.Text = "Lista lokali"
        '
        'CtxMnuPrintZasobyLista
        '
        Me.CtxMnuPrintZasobyLista.Index = 3
        Me.CtxMnuPrintZasobyLista.Tag = "PRINTZASOBYLISTA"
        Me.CtxMnuPrintZasobyLista.Text = "Lista właścicieli lokali"
        '
        'CtxMnuPrintZasobyZb
        '
        Me.CtxMnuPrintZasobyZb.Index = 4
        Me.CtxMnuPrintZasobyZb.Tag = "PRINTZASOBYZB"
        Me.CtxMnuPrintZasobyZb.Text = "Zestawienie zasobów"
        '
        'CtxMnuPrintZasobyRejestrKw
        '
        Me.CtxMnuPrintZasobyRejestrKw.Index = 5
        Me.CtxMnuPrintZasobyRejestrKw.Tag = "PRINTZASOBYREJESTRKW"
        Me.CtxMnuPrintZasobyRejestrKw.Text = "Rejestr lokali z KW"
        '
        'CtxMnuPrintZasobySep02
        '
        Me.CtxMnuPrintZasobySep02.Index = 6
        Me.CtxMnuPrintZasobySep02.Tag = ""
        Me.CtxMnuPrintZasobySep02.Text = "-"
        '
        'CtxMnuPrintZasobyListaOb
        '
        Me.CtxMnuPrintZasobyListaOb.Index = 7
        Me.CtxMnuPrintZasobyListaOb.Tag = "PRINTZASOBYLISTAOB"
        Me.CtxMnuPrintZasobyListaOb.Text = "Lista obecności"
        '
        'CtxMnuPrintZasobyGlosy
        '
        Me.CtxMnuPrintZasobyGlosy.Index = 8
        Me.CtxMnuPrintZasobyGlosy.Tag = "PRINTZASOBYGLOSY"
        Me.CtxMnuPrintZasobyGlosy.Text = "Lista do głosowania"
        '
        'CtxMnuPrintZasobySep03
        '
        Me.CtxMnuPrintZasobySep03.Index = 9
        Me.CtxMnuPrintZasobySep03.Tag = ""
        Me.CtxMnuPrintZasobySep03.Text = "-"
        '
        'CtcMnuPrintZasobyLiczniki
        '
        Me.CtcMnuPrintZasobyLiczniki.Index = 10
        Me.CtcMnuPrintZasobyLiczniki.Tag = "LICZNIKI"
        Me.CtcMnuPrintZasobyLiczniki.Text = "Lista do odczytów mierników"
        '
        'CtxMnuPrintZasobyLicznikiExport
        '
        Me.CtxMnuPrintZasobyLicznikiExport.Index = 11
        Me.CtxMnuPrintZasobyLicznikiExport.Tag = "LICZNIKIEXPORT"
        Me.CtxMnuPrintZasobyLicznikiExport.Text = "Eksport liczników"
        '
        'CtxMnuPrintZasobySep04
        '
        Me.CtxMnuPrintZasobySep04.Index = 12
        Me.CtxMnuPrintZasobySep04.Tag = ""
        Me.CtxMnuPrintZasobySep04.Text = "-"
        '
        'CtxMnuPrintZasobyDrukiWplat
        '
        Me.CtxMnuPrintZasobyDrukiWplat.Index = 13
        Me.CtxMnuPrintZasobyDrukiWplat.Tag = "PRINTDRUKIWPLAT"
        Me.CtxMnuPrintZasobyDrukiWplat.Text = "Druki wpłat / przelewu"
        '
        'CtxMnuPrintZasobyKorSer
        '
        Me.CtxMnuPrintZasobyKorSer.Index = 14
        Me.CtxMnuPrintZasobyKorSer.Tag = "PRINTZASOBYKORSER"
        Me.CtxMnuPrintZasobyKorSer.Text = "Korespondencja seryjna"
        '
        'CtxMnuPrintZasobyKoperty
        '
        Me.CtxMnuPrintZasobyKoperty.Index = 15
        Me.CtxMnuPrintZasobyKoperty.Tag = ""
        Me.CtxMnuPrintZasobyKoperty.Text = "Koperty"
        '
        'TbBtFind
        '
        Me.TbBtFind.ImageIndex = 11
        Me.TbBtFind.Name = "TbBtFind"
        Me.TbBtFind.Tag = "FINDANDSELECT"
        Me.TbBtFind.ToolTipText = "Szukaj"
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "")
        Me.ImgListTb.Images.SetKeyName(5, "")
        Me.ImgListTb.Images.SetKeyName(6, "")
        Me.ImgListTb.Images.SetKeyName(7, "")
        Me.ImgListTb.Images.SetKeyName(8, "")
        Me.ImgListTb.Images.SetKeyName(9, "CLIP07.ICO")
        Me.ImgListTb.Images.SetKeyName(10, "SendMail.ico")
        Me.ImgListTb.Images.SetKeyName(11, "Find.ico")
        '
        'PnlTabs
        '
        Me.PnlTabs.Controls.Add(Me.PnlListVBottom)
        Me.PnlTabs.Controls.Add(Me.Splitter2)
        Me.PnlTabs.Controls.Add(Me.PnlListVTop)
        Me.PnlTabs.Controls.Add(Me.Splitter1)
        Me.PnlTabs.Controls.Add(Me.TreeVZasoby)
        Me.PnlTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTabs.Location = New System.Drawing.Point(0, 32)
        Me.PnlTabs.Name = "PnlTabs"
        Me.PnlTabs.Size = New System.Drawing.Size(1046, 598)
        Me.PnlTabs.TabIndex = 1
        '
        'PnlListVBottom
        '
        Me.PnlListVBottom.Controls.Add(Me.PnlSkladniki)
        Me.PnlListVBottom.Controls.Add(Me.PnlSkladnikiZestawy)
        Me.PnlListVBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVBottom.Location = New System.Drawing.Point(277, 336)
        Me.PnlListVBottom.Name = "PnlListVBottom"
        Me.PnlListVBottom.Size = New System.Drawing.Size(769, 262)
        Me.PnlListVBottom.TabIndex = 4
        '
        'PnlSkladniki
        '
        Me.PnlSkladniki.Controls.Add(Me.ListVSkladniki)
        Me.PnlSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSkladniki.Location = New System.Drawing.Point(0, 32)
        Me.PnlSkladniki.Name = "PnlSkladniki"
        Me.PnlSkladniki.Size = New System.Drawing.Size(769, 230)
        Me.PnlSkladniki.TabIndex = 6
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSkladnikNazwa, Me.CHSkladnikIlosc, Me.CHSkladnikJm, Me.CHSkladnikCena, Me.CHSkladnikVat, Me.CHSkladnikWrNetto, Me.CHSkladnikWrBrutto})
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.FullRowSelect = True
        Me.ListVSkladniki.HideSelection = False
        Me.ListVSkladniki.Location = New System.Drawing.Point(0, 0)
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(769, 230)
        Me.ListVSkladniki.TabIndex = 2
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHSkladnikNazwa
        '
        Me.CHSkladnikNazwa.Text = "Nazwa składnika"
        Me.CHSkladnikNazwa.Width = 150
        '
        'CHSkladnikIlosc
        '
        Me.CHSkladnikIlosc.Text = "Ilość"
        Me.CHSkladnikIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHSkladnikJm
        '
        Me.CHSkladnikJm.Text = "J.m."
        Me.CHSkladnikJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHSkladnikCena
        '
        Me.CHSkladnikCena.Text = "Cena netto"
        Me.CHSkladnikCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHSkladnikVat
        '
        Me.CHSkladnikVat.Text = "St. vat"
        Me.CHSkladnikVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHSkladnikWrNetto
        '
        Me.CHSkladnikWrNetto.Text = "Wart. netto"
        Me.CHSkladnikWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikWrNetto.Width = 80
        '
        'CHSkladnikWrBrutto
        '
        Me.CHSkladnikWrBrutto.Text = "Wart. brutto"
        Me.CHSkladnikWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikWrBrutto.Width = 80
        '
        'PnlSkladnikiZestawy
        '
        Me.PnlSkladnikiZestawy.Controls.Add(Me.CboZestawSkladnikow)
        Me.PnlSkladnikiZestawy.Controls.Add(Me.LblWrBrutto)
        Me.PnlSkladnikiZestawy.Controls.Add(Me.TxtWrBrutto)
        Me.PnlSkladnikiZestawy.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlSkladnikiZestawy.Location = New System.Drawing.Point(0, 0)
        Me.PnlSkladnikiZestawy.Name = "PnlSkladnikiZestawy"
        Me.PnlSkladnikiZestawy.Size = New System.Drawing.Size(769, 32)
        Me.PnlSkladnikiZestawy.TabIndex = 5
        '
        'CboZestawSkladnikow
        '
        Me.CboZestawSkladnikow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZestawSkladnikow.Location = New System.Drawing.Point(0, 5)
        Me.CboZestawSkladnikow.Name = "CboZestawSkladnikow"
        Me.CboZestawSkladnikow.Size = New System.Drawing.Size(230, 24)
        Me.CboZestawSkladnikow.TabIndex = 2
        '
        'LblWrBrutto
        '
        Me.LblWrBrutto.Location = New System.Drawing.Point(236, 8)
        Me.LblWrBrutto.Name = "LblWrBrutto"
        Me.LblWrBrutto.Size = New System.Drawing.Size(155, 18)
        Me.LblWrBrutto.TabIndex = 4
        Me.LblWrBrutto.Text = "Wartość nal. brutto :"
        Me.LblWrBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWrBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWrBrutto.Location = New System.Drawing.Point(397, 3)
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(110, 23)
        Me.TxtWrBrutto.TabIndex = 3
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Splitter2
        '
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(277, 332)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(769, 4)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'PnlListVTop
        '
        Me.PnlListVTop.Controls.Add(Me.ListVLokale)
        Me.PnlListVTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlListVTop.Location = New System.Drawing.Point(277, 0)
        Me.PnlListVTop.Name = "PnlListVTop"
        Me.PnlListVTop.Size = New System.Drawing.Size(769, 332)
        Me.PnlListVTop.TabIndex = 2
        '
        'ListVLokale
        '
        Me.ListVLokale.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHLokalNazwa, Me.CHLokalNr, Me.CHLokalPlatnik, Me.CHLokalInfo, Me.CHLokalCecha})
        Me.ListVLokale.ContextMenu = Me.CtxMnuLokale
        Me.ListVLokale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVLokale.FullRowSelect = True
        Me.ListVLokale.HideSelection = False
        Me.ListVLokale.Location = New System.Drawing.Point(0, 0)
        Me.ListVLokale.Name = "ListVLokale"
        Me.ListVLokale.Size = New System.Drawing.Size(769, 332)
        Me.ListVLokale.SmallImageList = Me.ImgListV
        Me.ListVLokale.TabIndex = 0
        Me.ListVLokale.UseCompatibleStateImageBehavior = False
        Me.ListVLokale.View = System.Windows.Forms.View.Details
        '
        'CHLokalNazwa
        '
        Me.CHLokalNazwa.Text = "Nazwa lokalu"
        Me.CHLokalNazwa.Width = 120
        '
        'CHLokalNr
        '
        Me.CHLokalNr.Text = "Nr"
        '
        'CHLokalPlatnik
        '
        Me.CHLokalPlatnik.Text = "Płatnik"
        Me.CHLokalPlatnik.Width = 250
        '
        'CHLokalInfo
        '
        Me.CHLokalInfo.Text = "Informacje dod."
        Me.CHLokalInfo.Width = 220
        '
        'CHLokalCecha
        '
        Me.CHLokalCecha.Text = "Cecha"
        Me.CHLokalCecha.Width = 200
        '
        'CtxMnuLokale
        '
        Me.CtxMnuLokale.ImageList = Me.ImgListTb
        Me.CtxMnuLokale.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuLokaleNewAuto, Me.CtxMnuLokaleSep04, Me.CtxMnuLokaleNew, Me.CtxMnuLokaleOpen, Me.CtxMnuLokaleSep01, Me.CtxMnuLokaleFindAndSelect, Me.CtxMnuLokaleSep07, Me.CtxMnuLokaleDelete, Me.CtxMnuLokaleSep02, Me.CtxMnuLokaleExt, Me.CtxMnuLokalePrint, Me.CtxMnuLokaleSep03, Me.CtxMnuLokaleRozrachunki, Me.CtxMnuLokaleSep05, Me.CtxMnuLokaleDokZewn, Me.CtxMnuLokaleSep06, Me.CtxMnuLokaleSendEmail, Me.CtxMnuLokaleCreateEmail})
        '
        'CtxMnuLokaleNewAuto
        '
        Me.CtxMnuLokaleNewAuto.ImageIndex = 2
        Me.CtxMnuLokaleNewAuto.Index = 0
        Me.CtxMnuLokaleNewAuto.OwnerDraw = True
        Me.CtxMnuLokaleNewAuto.Tag = "NEWLOKALEAUTO"
        Me.CtxMnuLokaleNewAuto.Text = "Utwórz lokale automatycznie"
        '
        'CtxMnuLokaleSep04
        '
        Me.CtxMnuLokaleSep04.Index = 1
        Me.CtxMnuLokaleSep04.Tag = ""
        Me.CtxMnuLokaleSep04.Text = "-"
        '
        'CtxMnuLokaleNew
        '
        Me.CtxMnuLokaleNew.ImageIndex = 2
        Me.CtxMnuLokaleNew.Index = 2
        Me.CtxMnuLokaleNew.OwnerDraw = True
        Me.CtxMnuLokaleNew.Tag = "NEWLOKAL"
        Me.CtxMnuLokaleNew.Text = "Nowy lokal"
        '
        'CtxMnuLokaleOpen
        '
        Me.CtxMnuLokaleOpen.ImageIndex = 3
        Me.CtxMnuLokaleOpen.Index = 3
        Me.CtxMnuLokaleOpen.OwnerDraw = True
        Me.CtxMnuLokaleOpen.Tag = "OPENLOKAL"
        Me.CtxMnuLokaleOpen.Text = "Edycja "
        '
        'CtxMnuLokaleSep01
        '
        Me.CtxMnuLokaleSep01.Index = 4
        Me.CtxMnuLokaleSep01.Tag = ""
        Me.CtxMnuLokaleSep01.Text = "-"
        '
        'CtxMnuLokaleDelete
        '
        Me.CtxMnuLokaleDelete.ImageIndex = 4
        Me.CtxMnuLokaleDelete.Index = 7
        Me.CtxMnuLokaleDelete.OwnerDraw = True
        Me.CtxMnuLokaleDelete.Tag = "DELETELOKAL"
        Me.CtxMnuLokaleDelete.Text = "Usuń"
        '
        'CtxMnuLokaleSep02
        '
        Me.CtxMnuLokaleSep02.Index = 8
        Me.CtxMnuLokaleSep02.Tag = ""
        Me.CtxMnuLokaleSep02.Text = "-"
        '
        'CtxMnuLokaleExt
        '
        Me.CtxMnuLokaleExt.ImageIndex = 7
        Me.CtxMnuLokaleExt.Index = 9
        Me.CtxMnuLokaleExt.OwnerDraw = True
        Me.CtxMnuLokaleExt.Tag = ""
        Me.CtxMnuLokaleExt.Text = "Narzędzia"
        '
        'CtxMnuLokalePrint
        '
        Me.CtxMnuLokalePrint.ImageIndex = 5
        Me.CtxMnuLokalePrint.Index = 10
        Me.CtxMnuLokalePrint.OwnerDraw = True
        Me.CtxMnuLokalePrint.Tag = ""
        Me.CtxMnuLokalePrint.Text = "Drukuj"
        '
        'CtxMnuLokaleSep03
        '
        Me.CtxMnuLokaleSep03.Index = 11
        Me.CtxMnuLokaleSep03.Tag = ""
        Me.CtxMnuLokaleSep03.Text = "-"
        '
        'CtxMnuLokaleRozrachunki
        '
        Me.CtxMnuLokaleRozrachunki.ImageIndex = 8
        Me.CtxMnuLokaleRozrachunki.Index = 12
        Me.CtxMnuLokaleRozrachunki.OwnerDraw = True
        Me.CtxMnuLokaleRozrachunki.Tag = "ROZRACHUNKI"
        Me.CtxMnuLokaleRozrachunki.Text = "Rozrachunki"
        '
        'CtxMnuLokaleSep05
        '
        Me.CtxMnuLokaleSep05.Index = 13
        Me.CtxMnuLokaleSep05.Tag = ""
        Me.CtxMnuLokaleSep05.Text = "-"
        '
        'CtxMnuLokaleDokZewn
        '
        Me.CtxMnuLokaleDokZewn.ImageIndex = 9
        Me.CtxMnuLokaleDokZewn.Index = 14
        Me.CtxMnuLokaleDokZewn.OwnerDraw = True
        Me.CtxMnuLokaleDokZewn.Tag = "DOKZEWN_LOKAL"
        Me.CtxMnuLokaleDokZewn.Text = "Dokumenty"
        '
        'CtxMnuLokaleSep06
        '
        Me.CtxMnuLokaleSep06.Index = 15
        Me.CtxMnuLokaleSep06.Tag = ""
        Me.CtxMnuLokaleSep06.Text = "-"
        '
        'CtxMnuLokaleSendEmail
        '
        Me.CtxMnuLokaleSendEmail.ImageIndex = 10
        Me.CtxMnuLokaleSendEmail.Index = 16
        Me.CtxMnuLokaleSendEmail.OwnerDraw = True
        Me.CtxMnuLokaleSendEmail.Tag = "SENDEMAILLOKAL"
        Me.CtxMnuLokaleSendEmail.Text = "Wyślij wiadomość E-mail"
        '
        'CtxMnuLokaleCreateEmail
        '
        Me.CtxMnuLokaleCreateEmail.ImageIndex = 10
        Me.CtxMnuLokaleCreateEmail.Index = 17
        Me.CtxMnuLokaleCreateEmail.OwnerDraw = True
        Me.CtxMnuLokaleCreateEmail.Tag = "CREATEEMAILLOKAL"
        Me.CtxMnuLokaleCreateEmail.Text = "Utwórz przesyłkę E-mail"
        '
        'CtxMnuLokaleFindAndSelect
        '
        Me.CtxMnuLokaleFindAndSelect.ImageIndex = 11
        Me.CtxMnuLokaleFindAndSelect.Index = 5
        Me.CtxMnuLokaleFindAndSelect.OwnerDraw = True
        Me.CtxMnuLokaleFindAndSelect.Tag = "FINDANDSELECT"
        Me.CtxMnuLokaleFindAndSelect.Text = "Szukaj ..."
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        Me.ImgListV.Images.SetKeyName(1, "")
        Me.ImgListV.Images.SetKeyName(2, "")
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(273, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 598)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'TreeVZasoby
        '
        Me.TreeVZasoby.ContextMenu = Me.CtxMnuZasoby
        Me.TreeVZasoby.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeVZasoby.HideSelection = False
        Me.TreeVZasoby.ImageIndex = 0
        Me.TreeVZasoby.ImageList = Me.ImgListTreeV
        Me.TreeVZasoby.Indent = 20
        Me.TreeVZasoby.ItemHeight = 18
        Me.TreeVZasoby.Location = New System.Drawing.Point(0, 0)
        Me.TreeVZasoby.Name = "TreeVZasoby"
        Me.TreeVZasoby.SelectedImageIndex = 0
        Me.TreeVZasoby.Size = New System.Drawing.Size(273, 598)
        Me.TreeVZasoby.TabIndex = 0
        '
        'CtxMnuZasoby
        '
        Me.CtxMnuZasoby.ImageList = Me.ImgListTb
        Me.CtxMnuZasoby.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuZasobyExt, Me.CtxMnuZasobyPrint, Me.CtxMnuZasobySep01, Me.CtxMnuZasobyDokZewn, Me.CtxMnuZasobySep02, Me.CtxMnuZasobySendEmail, Me.CtxMnuZasobyCreateEmail})
        '
        'CtxMnuZasobyExt
        '
        Me.CtxMnuZasobyExt.ImageIndex = 7
        Me.CtxMnuZasobyExt.Index = 0
        Me.CtxMnuZasobyExt.OwnerDraw = True
        Me.CtxMnuZasobyExt.Tag = ""
        Me.CtxMnuZasobyExt.Text = "Narzędzia"
        '
        'CtxMnuZasobyPrint
        '
        Me.CtxMnuZasobyPrint.ImageIndex = 5
        Me.CtxMnuZasobyPrint.Index = 1
        Me.CtxMnuZasobyPrint.OwnerDraw = True
        Me.CtxMnuZasobyPrint.Tag = ""
        Me.CtxMnuZasobyPrint.Text = "Drukuj"
        '
        'CtxMnuZasobySep01
        '
        Me.CtxMnuZasobySep01.Index = 2
        Me.CtxMnuZasobySep01.Tag = ""
        Me.CtxMnuZasobySep01.Text = "-"
        '
        'CtxMnuZasobyDokZewn
        '
        Me.CtxMnuZasobyDokZewn.ImageIndex = 9
        Me.CtxMnuZasobyDokZewn.Index = 3
        Me.CtxMnuZasobyDokZewn.OwnerDraw = True
        Me.CtxMnuZasobyDokZewn.Tag = "DOKZEWN_ZASOBY"
        Me.CtxMnuZasobyDokZewn.Text = "Dokumenty"
        '
        'CtxMnuZasobySep02
        '
        Me.CtxMnuZasobySep02.Index = 4
        Me.CtxMnuZasobySep02.Tag = ""
        Me.CtxMnuZasobySep02.Text = "-"
        '
        'CtxMnuZasobySendEmail
        '
        Me.CtxMnuZasobySendEmail.ImageIndex = 10
        Me.CtxMnuZasobySendEmail.Index = 5
        Me.CtxMnuZasobySendEmail.OwnerDraw = True
        Me.CtxMnuZasobySendEmail.Tag = "SENDEMAILZASOBY"
        Me.CtxMnuZasobySendEmail.Text = "Wyślij wiadomość e-mail"
        '
        'CtxMnuZasobyCreateEmail
        '
        Me.CtxMnuZasobyCreateEmail.ImageIndex = 10
        Me.CtxMnuZasobyCreateEmail.Index = 6
        Me.CtxMnuZasobyCreateEmail.OwnerDraw = True
        Me.CtxMnuZasobyCreateEmail.Tag = "CREATEEMAILZASOBY"
        Me.CtxMnuZasobyCreateEmail.Text = "Utwórz przesyłki e-mail"
        '
        'ImgListTreeV
        '
        Me.ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeV.Images.SetKeyName(0, "")
        Me.ImgListTreeV.Images.SetKeyName(1, "")
        Me.ImgListTreeV.Images.SetKeyName(2, "")
        '
        'CtxMnuKoperty
        '
        Me.CtxMnuKoperty.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuKopertyC6, Me.CtxMnuKopertyC5, Me.CtxMnuKopertyDL})
        '
        'CtxMnuKopertyC6
        '
        Me.CtxMnuKopertyC6.Index = 0
        Me.CtxMnuKopertyC6.Tag = "KOPERTAC6"
        Me.CtxMnuKopertyC6.Text = "Koperta C6"
        '
        'CtxMnuKopertyC5
        '
        Me.CtxMnuKopertyC5.Index = 1
        Me.CtxMnuKopertyC5.Tag = "KOPERTAC5"
        Me.CtxMnuKopertyC5.Text = "Koperta C5"
        '
        'CtxMnuKopertyDL
        '
        Me.CtxMnuKopertyDL.Index = 2
        Me.CtxMnuKopertyDL.Tag = "KOPERTADL"
        Me.CtxMnuKopertyDL.Text = "Koperta DL"
        '
        'CtxMnuLokaleSep07
        '
        Me.CtxMnuLokaleSep07.Index = 6
        Me.CtxMnuLokaleSep07.Tag = ""
        Me.CtxMnuLokaleSep07.Text = "-"
        '
        'frmZasoby
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE;OK"
        Me.ClientSize = New System.Drawing.Size(1046, 667)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = True
        Me.Name = "frmZasoby"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zasoby"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlTabs.ResumeLayout(False)
        Me.PnlListVBottom.ResumeLayout(False)
        Me.PnlSkladniki.ResumeLayout(False)
        Me.PnlSkladnikiZestawy.ResumeLayout(False)
        Me.PnlListVTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
