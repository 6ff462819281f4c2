' Sets up and tears down the main window's menus and database link, and starts a background update
' check. On load it hides the main menu's top-level items and calls PrepareMenu. Then, for each
' context menu, it wires every item's Click to MnuCtx_Click and merges that menu into the matching
' main-menu item or Definiowanie submenu, so one handler serves both places. On close it detaches
' that handler from a set of context menus and drops the login form and database references. The
' WithEvents fields hold dialogs and helpers so that Handles clauses can bind to their events.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that any Handles clause on their events is bound whenever a new
    ''' instance is assigned, and unbound when the field is set to Nothing.
    ''' </summary>
    Private WithEvents fPrintPrzelew As frmPrintPrzelew
    Private WithEvents fINetExport As frmINetExport
    Private WithEvents fInetCfg As frmINetCfg
    Private WithEvents fDokZewnCfg As frmDokZewnCfg
    ''' <summary>
    ''' Assigned from ObjApp.Db when the form loads and cleared when it closes, so its events are
    ''' handled only while the main window is alive.
    ''' </summary>
    Private WithEvents ObjDb As CDb
    Private WithEvents fOkres As frmOkres
    Private WithEvents fGlobalConfig As frmGlobalConfig
    Private WithEvents fChangeDate As frmChangeDate
    Private WithEvents fUserNamePasswordForConfig As frmUserNamePassword
    Private WithEvents ObjImport55 As CImportFrom55
    Private WithEvents fProgressImport55 As frmProgress
    Private WithEvents fZmienRok As frmZmienRok
    Private WithEvents fOldNewPwd As frmOldNewPwd
    Private WithEvents fEmailTemplate As frmEmailTemplate
    Private WithEvents ObjSmtpTools As CSmtpTools

#Region " --- Form --- "

    ''' <summary>
    ''' Nested menus must be merged before the menus that contain them. For example, CtxMnuKsiegiDef
    ''' goes into CtxMnuKsiegiDefiniowanie before CtxMnuKsiegi goes into MnuMainKsiegi, so the copy
    ''' made for the main menu already holds the nested items.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' niech się nie pokazuje biecży użytkownik więc usuniamy elementy testowe

        BtTest.Visible = False
        ' SmtpTools.exe
        StBar.Panels.Remove(StBarEmailTemplate)

        ' Dir returns an empty string when no file matches, so mvarRegVisible is True only when
        ' pv.key exists in the application's startup folder.
        mvarRegVisible = (Dir(Application.StartupPath & "\pv.key", FileAttribute.Normal) <> "")
        ' Ustawiamy uchwyt do bazy (żeby było jeszcze kilka miejsc widocznych w kodzie)
        ObjDb = ObjApp.Db

        'chowamy wszystkie menu majace związek z uruchomioną bazą danych
        Dim mnu As MenuItem
        ' Every top-level item of the form's main menu is hidden before PrepareMenu runs, so the
        ' menu starts from a fully hidden state.
        For Each mnu In Menu.MenuItems
            mnu.Visible = False
        Next

        'uzupelniamy menu programu 
        PrepareMenu()

        'obslugujemy przypadek zastapienia menu głównego aplikacji MDI przez menu child window
        Dim ctmnu As PVContextMenu.CMenuItem
        ' Handlers are attached before merging because MergeMenu copies the source items into the
        ' target, and the copies are meant to raise the same MnuCtx_Click as the context-menu
        ' originals.
        For Each ctmnu In Me.CtxMnuProgram.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        ' After the merge, the main "Program" menu shows the same entries as CtxMnuProgram, and a
        ' click in either place goes to MnuCtx_Click.
        Me.MnuMainProgram.MergeMenu(Me.CtxMnuProgram)

        'CtxMnuKsiegiDefiniowanie
        For Each ctmnu In Me.CtxMnuKsiegiDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        ' This nested merge has to happen before CtxMnuKsiegi is merged into MnuMainKsiegi further
        ' down; otherwise the Definiowanie entry in the main menu would be copied without its
        ' sub-items.
        Me.CtxMnuKsiegiDefiniowanie.MergeMenu(Me.CtxMnuKsiegiDef)

        For Each ctmnu In Me.CtxMnuKsiegiSubMnuKsef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        ' The same ordering applies to the Ksef submenu: its items are merged into
        ' CtxMnuKsiegiMnuKsef before CtxMnuKsiegi is copied into the main menu.
        Me.CtxMnuKsiegiMnuKsef.MergeMenu(Me.CtxMnuKsiegiSubMnuKsef)


        ' Unlike the Czynsze, EwPoza, SprzedazMagazyn, Sekretariat, DzialCzlonkowski and ST menus
        ' below, every item here gets the handler, including the Definiowanie and Ksef parents.
        For Each ctmnu In Me.CtxMnuKsiegi.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.MnuMainKsiegi.MergeMenu(Me.CtxMnuKsiegi)

        For Each ctmnu In Me.CtxMnuPomoc.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.MnuMainPomoc.MergeMenu(Me.CtxMnuPomoc)

        For Each ctmnu In Me.CtxMnuUstawienia.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.MnuMainUstawienia.MergeMenu(Me.CtxMnuUstawienia)

        For Each ctmnu In Me.CtxMnuNarzedzia.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.MnuMainNarzedzia.MergeMenu(Me.CtxMnuNarzedzia)

        'CtxMnuDzialTechDefiniowanie
        For Each ctmnu In Me.CtxMnuDzialTechDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.CtxMnuDzialTechDefiniowanie.MergeMenu(Me.CtxMnuDzialTechDef)

        For Each ctmnu In Me.CtxMnuDzialTech.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.MnuMainDzialTech.MergeMenu(Me.CtxMnuDzialTech)

        For Each ctmnu In Me.CtxMnuKasaDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.CtxMnuKasaDefiniowanie.MergeMenu(Me.CtxMnuKasaDef)

        For Each ctmnu In Me.CtxMnuKasa.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.MnuMainKasa.MergeMenu(Me.CtxMnuKasa)

        'CtxMnuCzynszeDefiniowanie
        For Each ctmnu In Me.CtxMnuCzynszeDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        Me.CtxMnuCzynszeDefiniowanie.MergeMenu(Me.CtxMnuCzynszeDef)

        For Each ctmnu In Me.CtxMnuCzynsze.MenuItems
            ' Any item whose Tag equals the Definiowanie parent's Tag is skipped, so clicking that
            ' parent does not reach MnuCtx_Click; its sub-items already received the handler
            ' above.
            If (ctmnu.Tag <> CtxMnuCzynszeDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        Me.MnuMainCzynsze.MergeMenu(Me.CtxMnuCzynsze)

        For Each ctmnu In Me.CtxMnuEwPozaDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.CtxMnuEwPozaDefiniowanie.MergeMenu(Me.CtxMnuEwPozaDef)

        For Each ctmnu In Me.CtxMnuEwPoza.MenuItems
            If (ctmnu.Tag <> CtxMnuEwPozaDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        Me.MnuMainEwPoza.MergeMenu(Me.CtxMnuEwPoza)

        For Each ctmnu In Me.CtxMnuINet.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.MnuMainINet.MergeMenu(Me.CtxMnuINet)

        For Each ctmnu In Me.CtxMnuEwidencja.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.MnuMainEwidencja.MergeMenu(Me.CtxMnuEwidencja)

        For Each ctmnu In Me.CtxMnuMoje.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.MnuMainMoje.MergeMenu(Me.CtxMnuMoje)

        'CmnuSprzedazMagazynDef
        'SprzedazMagazynDefiniowanie
        For Each ctmnu In Me.CtxMnuSprzedazMagazynDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.CtxMnuSprzedazMagazynDefiniowanie.MergeMenu(Me.CtxMnuSprzedazMagazynDef)

        For Each ctmnu In Me.CtxMnuSprzedazMagazyn.MenuItems
            ' Same Tag check as the other menus: the SprzedazMagazynDefiniowanie parent gets no
            ' handler, while its nested items were wired before the merge at the previous step.
            If (ctmnu.Tag <> CtxMnuSprzedazMagazynDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        Me.MnuMainSprzedazMagazyn.MergeMenu(Me.CtxMnuSprzedazMagazyn)

        'SekretariatDefiniowanie
        For Each ctmnu In Me.CtxMnuSekretariatDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.CtxMnuSekretariatDefiniowanie.MergeMenu(Me.CtxMnuSekretariatDef)

        For Each ctmnu In Me.CtxMnuSekretariat.MenuItems
            If (ctmnu.Tag <> CtxMnuSekretariatDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        Me.MnuMainSekretariat.MergeMenu(Me.CtxMnuSekretariat)

        'CtxMnuDzialCzlonkowskiDefiniowanie
        For Each ctmnu In Me.CtxMnuDzialCzlonkowskiDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        'CtxMnuDzialCzlonkowskiDef
        Me.CtxMnuDzialCzlonkowskiDefiniowanie.MergeMenu(Me.CtxMnuDzialCzlonkowskiDef)

        For Each ctmnu In Me.CtxMnuDzialCzlonkowski.MenuItems
            ' The parent is filtered by Tag again; the Def items were merged into it a few lines
            ' above, so the main-menu copy below includes them.
            If (ctmnu.Tag <> CtxMnuDzialCzlonkowskiDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        Me.MnuMainDzialCzlonkowski.MergeMenu(Me.CtxMnuDzialCzlonkowski)

        For Each ctmnu In Me.CtxMnuSTDef.MenuItems
            AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next
        Me.CtxMnuSTDefiniowanie.MergeMenu(Me.CtxMnuSTDef)

        For Each ctmnu In Me.CtxMnuST.MenuItems
            If (ctmnu.Tag <> CtxMnuSTDefiniowanie.Tag) Then
                AddHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
            End If
        Next
        ' The fixed-assets context menu is merged into MnuMainSrodkiTrwale after its Definiowanie
        ' submenu has been filled.
        Me.MnuMainSrodkiTrwale.MergeMenu(Me.CtxMnuST)

    End Sub

    ''' <summary>
    ''' Handlers are detached only for the context menus listed here; the copies created by
    ''' MergeMenu in the main menu are not visited.
    ''' </summary>
    Private Sub FrmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'When the form_Close event occurs...
        Dim ctmnu As PVContextMenu.CMenuItem

        'free the Close handles:

        'CtxMnuProgram
        For Each ctmnu In Me.CtxMnuProgram.MenuItems
            ' A new delegate for the same method on the same instance compares equal to the one
            ' added in Load, so RemoveHandler finds and detaches it.
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next


        For Each ctmnu In Me.CtxMnuKsiegi.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuKartoteki.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuPomoc.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuUstawienia.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuNarzedzia.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuCzynsze.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuEwPoza.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuINet.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuEwidencja.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        For Each ctmnu In Me.CtxMnuST.MenuItems
            RemoveHandler ctmnu.Click, New EventHandler(AddressOf MnuCtx_Click)
        Next

        ' Drops this form's reference to the login form.
        fLogin = Nothing

        ' Setting a WithEvents field to Nothing also unbinds every Handles clause attached to
        ' ObjDb, so no database event reaches this closed form.
        Me.ObjDb = Nothing

    End Sub

#End Region


    ''' <summary>
    ''' Starts ChkUpdate without blocking the caller, so the UI thread keeps running while the check
    ''' proceeds.
    ''' </summary>
    Public Sub RunChkUpdate()
        Dim frmUpD As New ChkUpdateDelegate(AddressOf ChkUpdate)
        ' BeginInvoke runs ChkUpdate on a thread-pool thread. Nothing is passed as callback or
        ' state, so nothing is notified when it ends, and any form access inside ChkUpdate happens
        ' off the UI thread.
        frmUpD.BeginInvoke(Nothing, Nothing)
    End Sub

End Class
