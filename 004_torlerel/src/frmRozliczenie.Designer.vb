Partial Public NotInheritable Class frmRozliczenie
    Inherits frmBaseDbItem

    Public Sub New()
        mvarKsiegi = False
        mvarSaved = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabParametry As System.Windows.Forms.TabPage
    Friend WithEvents TabDokumenty As System.Windows.Forms.TabPage
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBarDokumenty As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtDokumentyNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentySep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentyDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents TBarBtDokumentyOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBoxParam01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataRozliczenia As System.Windows.Forms.Label
    Friend WithEvents DtDataRozliczenia As torlerel.PVDtPicker
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents LblTypRozliczenia As System.Windows.Forms.Label
    Friend WithEvents PnlSkladniki As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CHNazwaSkladnika As System.Windows.Forms.ColumnHeader
    Friend WithEvents CboTypRozliczenia As System.Windows.Forms.ComboBox
    Friend WithEvents ListVSkladnikiMierniki As System.Windows.Forms.ListView
    Friend WithEvents GBoxSkladniki As System.Windows.Forms.GroupBox
    Friend WithEvents TBarSkladniki As System.Windows.Forms.ToolBar
    Friend WithEvents CHDokumentyNrDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyBudynek As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyLokal As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyPlatnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarBtDokumentySep03 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentyPrzelicz As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBoxDokumenty As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListVDokumenty As System.Windows.Forms.Panel
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents TBarBtDokumentySep04 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentyPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentySendDokument As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnuStripListVSkladnikiOp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripListVSkladnikiOpOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabSkladniki As System.Windows.Forms.TabControl
    Friend WithEvents TabSkladnikiMierniki As System.Windows.Forms.TabPage
    Friend WithEvents TabSkladnikiSkladniki As System.Windows.Forms.TabPage
    Friend WithEvents TabSkladnikiDod As System.Windows.Forms.TabPage
    Friend WithEvents ListVSkladnikiSkladniki As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListVSkladnikiDod As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyWrZaliczek As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyWrKosztow As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabWskazania As System.Windows.Forms.TabPage
    Friend WithEvents PnlWskazaniaFill As System.Windows.Forms.Panel
    Friend WithEvents PnlWskazaniaTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxWskazania As System.Windows.Forms.GroupBox
    Friend WithEvents ListVWskazania As System.Windows.Forms.ListView
    Friend WithEvents CHWskazaniaLokal As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaPlatnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaMiernik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaStanP As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaStanAkt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaZuzycie As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListWskazania As System.Windows.Forms.ImageList
    Friend WithEvents TxtStanAkt As System.Windows.Forms.TextBox
End Class
