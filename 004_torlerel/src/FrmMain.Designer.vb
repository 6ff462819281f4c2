Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    Friend WithEvents MnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents MnuMainProgram As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainCzynsze As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainKsiegi As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainUstawienia As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainPomoc As System.Windows.Forms.MenuItem
    Friend WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents StBarData As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImgListStBar As System.Windows.Forms.ImageList
    Friend WithEvents StBarUser As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarDatabase As System.Windows.Forms.StatusBarPanel
    Friend WithEvents CtxMnuPomoc As torlerel.PVContextMenu
    Friend WithEvents CtxMnuUstawienia As torlerel.PVContextMenu
    Friend WithEvents ImgListMnu As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuProgram As torlerel.PVContextMenu
    Friend WithEvents CtxMnuKartoteki As torlerel.PVContextMenu
    Friend WithEvents CtxMnuKsiegi As torlerel.PVContextMenu
    Friend WithEvents CtxMnuCzynsze As torlerel.PVContextMenu
    Friend WithEvents CtxMnuCzynszeDef As torlerel.PVContextMenu
    Friend WithEvents CtxMnuEwPoza As torlerel.PVContextMenu
    Friend WithEvents MnuMainEwPoza As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuEwPozaDef As torlerel.PVContextMenu
    Friend WithEvents MnuMainNarzedzia As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainKasa As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuKasa As torlerel.PVContextMenu
    Friend WithEvents CtxMnuKasaDef As torlerel.PVContextMenu
    Friend WithEvents MnuMainDzialTech As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuDzialTech As torlerel.PVContextMenu
    Friend WithEvents CtxMnuDzialTechDef As torlerel.PVContextMenu
    Friend WithEvents DlgBackupFolders As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CtxMnuINet As torlerel.PVContextMenu
    Friend WithEvents MnuMainINet As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuKsiegiDef As torlerel.PVContextMenu
    Friend WithEvents CtxMnuEwidencja As torlerel.PVContextMenu
    Friend WithEvents MnuMainEwidencja As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMainSprzedazMagazyn As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuSprzedazMagazyn As PVContextMenu
    Friend WithEvents CtxMnuSprzedazMagazynDef As PVContextMenu
    Friend WithEvents CtxMnuSekretariat As PVContextMenu
    Friend WithEvents MnuMainSekretariat As MenuItem
    Friend WithEvents CtxMnuSekretariatDef As PVContextMenu
    Friend WithEvents MnuMainDzialCzlonkowski As MenuItem
    Friend WithEvents CtxMnuDzialCzlonkowski As PVContextMenu
    Friend WithEvents CtxMnuDzialCzlonkowskiDef As PVContextMenu
    Friend WithEvents StBarEmailTemplate As StatusBarPanel
    Friend WithEvents MnuMainMoje As MenuItem
    Friend WithEvents CtxMnuMoje As PVContextMenu
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents MnuMainSrodkiTrwale As MenuItem
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents CtxMnuST As PVContextMenu
    Friend WithEvents CtxMnuSTDef As PVContextMenu
    Friend WithEvents BtTest As Button
    Friend WithEvents CtxMnuKsiegiSubMnuKsef As PVContextMenu
    Friend WithEvents CtxMnuNarzedzia As PVContextMenu
    Private mvarRegVisible As Boolean = False
End Class
