' Shows votings on resolutions in a grid, with the summed shares cast for and against each one,
' and runs the print, bulk vote-entry, portal and e-mail actions on them. The base grid form
' builds the grid from PVSqlCommand and PVFillDataGridColumns. It adds the menu items from
' PVSetToolStripMenus and enables them in PVOnBaseMnuStripOpening from the current row, the
' selection and the portal identifiers. It then sends every click to PVButtonClick, which switches
' on the item's tag string. Each CGlosowanie's Elvonix flag decides which portal actions apply,
' and it changes only after the portal call succeeds. The portal password entered in any dialog is
' kept in ObjApp.INetPwd and pre-filled the next time.
Imports System.Windows
''' <summary>
''' Grid of votings on resolutions. It shows the shares for and against and whether each voting is
''' published in ELVONIX, and it holds the print, bulk-entry, portal and e-mail actions for them.
''' </summary>
Public Class frmGlosowania
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' The base grid form is constructed first, as the language requires, and then
    ''' InitializeComponent adds this form's designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Metoda zwracajca struktur uprawnie
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access to this grid is governed by the Glosowania role value, which is checked against
        ' the application's main database connection.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Glosowania)
    End Function

    ''' <summary>
    ''' Builds the grid query: one row per voting with its summed shares and the ELVONIX flag shown as
    ''' TAK or NIE.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' The LEFT JOIN keeps votings that have no vote rows. For those, Glos is NULL, so each
            ' CASE takes its ELSE 0 and Za and Przeciw show 0 rather than NULL. For example, vote
            ' rows (Glos 1, Udzial 0.25), (Glos 2, Udzial 0.10) and (Glos 1, Udzial 0.05) give Za
            ' 0.30 and Przeciw 0.10. A Glos value other than 1 or 2 adds to neither column.
            Dim lObjSqlCmd As New CSqlCommand
            lObjSqlCmd.Command = "SELECT tbGlosowania.Id, tbGlosowania.Nazwa, tbGlosowania.Data, tbGlosowania.DataOd, " & _
                                  "tbGlosowania.DataDo, " & _
                                  "SUM(CASE tbGlosy.Glos WHEN 1 THEN tbGlosy.Udzial ELSE 0 END) AS Za, " & _
                                  "SUM(CASE tbGlosy.Glos WHEN 2 THEN tbGlosy.Udzial ELSE 0 END) AS Przeciw, " & _
                                  "CASE Elvonix WHEN 1 THEN 'TAK' ELSE 'NIE' END AS Elvonix"
            ' Each vote row is matched to its voting through IdGlosowania, so the sums in the
            ' SELECT are per voting once the GROUP BY below collapses the joined rows.
            lObjSqlCmd.From = "FROM  tbGlosowania LEFT JOIN tbGlosy " & _
            "ON tbGlosowania.Id = tbGlosy.IdGlosowania"
            ' The GROUP BY has to repeat the Elvonix CASE expression exactly as it is written in the
            ' SELECT. Otherwise the non-aggregated Elvonix column is rejected by the database.
            lObjSqlCmd.GroupBy = "GROUP BY tbGlosowania.Id, tbGlosowania.Nazwa, tbGlosowania.Data, " & _
  "tbGlosowania.DataOd, tbGlosowania.DataDo, " & _
  "CASE Elvonix WHEN 1 THEN 'TAK' ELSE 'NIE' END"
            ' Id breaks ties between votings on the same Data so the order is stable. Sorting is
            ' switched off in the grid, so this is the only order the user sees.
            lObjSqlCmd.OrderBy = "ORDER BY tbGlosowania.Data, tbGlosowania.Id"

            Return lObjSqlCmd
        End Get
    End Property

    ''' <summary>
    ''' The first argument of each column must match a column alias produced by PVSqlCommand (Data,
    ''' Nazwa, DataOd, DataDo, Za, Przeciw, Elvonix). Otherwise the column has no data to bind to.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrGlosowania = CType(Filtr, CFiltrGlosowania)

        ' Date columns use the yyyy-MM-dd format, so any time part stored with the voting is not
        ' shown in the grid.
        lObjColumns.Add(New CFormDataGridColumn("Data", "Data", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataOd", "Początek", 150, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDo", "Koniec", 150, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        ' The share columns use four decimal places, so a summed share of 0.3 is shown as 0.3000
        ' and 0.12345 as 0.1235.
        lObjColumns.Add(New CFormDataGridColumn("Za", "Za", 150, HorizontalAlignment.Right, "0.0000", True))
        lObjColumns.Add(New CFormDataGridColumn("Przeciw", "Przeciw", 150, HorizontalAlignment.Right, "0.0000", True))
        ' This column holds the TAK or NIE text made by the query's CASE, not the numeric flag, so
        ' it is shown as plain text with no format.
        lObjColumns.Add(New CFormDataGridColumn("Elvonix", "ELVONIX", 100, HorizontalAlignment.Center, "", True))
        ' Whole rows are selected, which is what the multi-row actions read through
        ' PVGetSelectedRows. Sorting stays off so the SQL ORDER BY holds.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
        DtGrid.AllowSorting = False

    End Sub

    ''' <summary>
    ''' Base menu items come first, then this form's own. Each item passes the same key string
    ''' twice, so one string is both what PVOnBaseMnuStripOpening uses to enable the item and the
    ''' tag PVButtonClick switches on. Renaming a key therefore means changing it in all three
    ''' methods.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' Print items fall into three groups: attendance list, voting list and ballot cards; the
        ' full, short and portal-vote summaries of one voting; and the combined summary.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista obecności", "PRINTLISTAOB", "PRINTLISTAOB", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista do głosowania", "PRINTLISTA", "PRINTLISTA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Indywidualne karty do głosowania", "PRINTKARTY", "PRINTKARTY", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zbiorcze karty do głosowania", "PRINTKARTYZBIORCZE", "PRINTKARTYZBIORCZE", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Podsumowanie głosowania - pełne", "PRINTPODSUMOWANIE", "PRINTPODSUMOWANIE", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Podsumowanie głosowania - skrócone", "PRINTPODSUMOWANIE_V_SKR", "PRINTPODSUMOWANIE_V_SKR", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie głosów oddanych przez ELVONIX", "PRINTIKM", "PRINTIKM", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zbiorcze podsumowanie głosowań", "PRINTPODSUMOWANIEZB", "PRINTPODSUMOWANIEZB", Nothing)

        ' The extension menu holds bulk vote entry, the three portal actions (publish, download
        ' votes, withdraw) and the two e-mail actions.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Zbiorcze nanoszenie głosów", "WPROWADZGLOSYZB", "WPROWADZGLOSYZB", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Udostępnij w ELVONIX", "SENDTOIKM", "SENDTOIKM", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Pobierz głosy z ELVONIX", "GETFROMIKM", "GETFROMIKM", Nothing)
        ' This item downloads votes for every register of the license owner rather than for the
        ' selected votings. It is enabled independently of the grid row further down.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Pobierz głosy z ELVONIX do wszystkich ewidencji", "GETFROMIKMALLEW", "GETFROMIKMALLEW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Zakończ udostępnianie w ELVONIX", "DELETEFROMIKM", "DELETEFROMIKM", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Wyślij powiadomienia pocztą e-mail", "SENDEMAIL", "SENDEMAIL", Nothing)

        ' Besides this menu item, the same tag is reached from the publish action after a
        ' successful upload, when the user picks the direct-voting e-mail option.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Utwórz wiadomości e-mail z możliwością bezpośredniego głosowania", "PRZESYLKI_EMAIL_GLOSY_EMAIL", "PRZESYLKI_EMAIL_GLOSY_EMAIL", Nothing)

    End Sub


    ''' <summary>
    ''' Enable states are recomputed every time the menu opens. Print items only need a current row,
    ''' while extension items need a voting object found at that row and a suitable selection size.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        ' When no voting is found at the current row, the Else branch below disables every
        ' extension item that depends on a row.
        Dim ObjGlosowanie As CGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
        ' The selection size splits the actions. Publish, withdraw and both e-mail items need
        ' exactly one selected row, while bulk entry and vote download accept one or more. With
        ' three rows selected, bulk entry and download are enabled and publish is not.
        Dim ArrSelInd As ArrayList = DtGrid.PVGetSelectedRows()

        ' Each print item is enabled only while the grid has a current row (index 0 or more). An
        ' empty grid reports −1 and disables them.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTAOB", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTA", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTKARTY", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTKARTYZBIORCZE", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPODSUMOWANIE", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPODSUMOWANIE_V_SKR", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTIKM", (DtGrid.CurrentRowIndex >= 0))

        If Not IsNothing(ObjGlosowanie) Then
            ' The menu allows bulk entry from one selected row, but the handler itself asks for
            ' more than one and shows a message for a single row.
            PVSetEnabledToolStripItem(BaseToolStripExt, "WPROWADZGLOSYZB", (ArrSelInd.Count > 0))
            ' Publishing is offered only for one selected voting that is not yet in ELVONIX. It also
            ' needs the register and the license owner to have their portal identifiers filled in.
            PVSetEnabledToolStripItem(BaseToolStripExt, "SENDTOIKM", (ArrSelInd.Count = 1 And ObjGlosowanie.Elvonix = CApp.YesNo.No And
                                                                      ObjApp.Ewidencja.INetKod <> "" And
                                                                      Trim(ObjApp.LicenseOwner.INetServiceName) <> "" And
                                                                      Trim(ObjApp.LicenseOwner.INetKod <> "")))
            ' Download does not test the Elvonix flag here, because a multi-row selection may mix
            ' published and unpublished votings. The handler checks each voting and reports the
            ' unpublished ones.
            PVSetEnabledToolStripItem(BaseToolStripExt, "GETFROMIKM", (ArrSelInd.Count > 0 And ObjApp.Ewidencja.INetKod <> "" And
                                                                       Trim(ObjApp.LicenseOwner.INetServiceName) <> "" And
                                                                      Trim(ObjApp.LicenseOwner.INetKod <> "")))
            ' Withdrawal needs the flag set to Yes while publishing needs it set to No, so for a
            ' single selected voting at most one of the two items is enabled.
            PVSetEnabledToolStripItem(BaseToolStripExt, "DELETEFROMIKM", (ArrSelInd.Count = 1 And ObjGlosowanie.Elvonix = CApp.YesNo.Yes And
                                                                      ObjApp.Ewidencja.INetKod <> "" And
                                                                      Trim(ObjApp.LicenseOwner.INetServiceName) <> "" And
                                                                      Trim(ObjApp.LicenseOwner.INetKod <> "")))
            ' The e-mail items depend only on a single selection, not on the portal identifiers or
            ' the Elvonix flag. The direct-voting one asks for confirmation later if the voting is
            ' unpublished.
            PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAIL", (ArrSelInd.Count = 1))
            PVSetEnabledToolStripItem(BaseToolStripExt, "PRZESYLKI_EMAIL_GLOSY_EMAIL", (ArrSelInd.Count = 1))
        Else
            PVSetEnabledToolStripItem(BaseToolStripExt, "WPROWADZGLOSYZB", False)
            PVSetEnabledToolStripItem(BaseToolStripExt, "SENDTOIKM", False)
            PVSetEnabledToolStripItem(BaseToolStripExt, "GETFROMIKM", False)
            PVSetEnabledToolStripItem(BaseToolStripExt, "DELETEFROMIKM", False)
            PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAIL", False)
            PVSetEnabledToolStripItem(BaseToolStripExt, "PRZESYLKI_EMAIL_GLOSY_EMAIL", False)
        End If
        ' This item does not depend on the current row. It is enabled only by the license owner's
        ' portal settings and the GlobalGlosyElvonix role.
        PVSetEnabledToolStripItem(BaseToolStripExt, "GETFROMIKMALLEW", (Trim(ObjApp.LicenseOwner.INetServiceName) <> "" And
                                                    Trim(ObjApp.LicenseOwner.INetKod <> "" And
                                                        ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.GlobalGlosyElvonix, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))))
    End Sub

    ''' <summary>
    ''' Runs the base key and button setup first, then adjusts editing and the Delete button for
    ''' this grid.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrGlosowania = CType(Filtr, CFiltrGlosowania)
        Dim Wsk As Integer

        MyBase.PVKlawisze()
        If Not IsNothing(lObjFiltr) Then
            ' With a filter set, the form allows editing. Without one, both the form and the grid
            ' are made read-only, while PVFillDataGridColumns sets the grid to editable. The value
            ' that holds depends on which of the two runs last.
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = False
        End If
        ' Delete is offered whenever a row is current. The permission check and the
        ' published-voting check happen only when the button is pressed.
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Delete, (DtGrid.CurrentRowIndex >= 0))

    End Sub

    ''' <summary>
    ''' Supplies the filter dialog for this grid. The rest of the form reads Filtr as
    ''' CFiltrGlosowania, so the filter it produces has to be of that type.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Dim lObjfrmFiltr As New frmFiltrGlosowania
        Return lObjfrmFiltr
    End Function


    ''' <summary>
    ''' Dispatches every menu and button click by tag. Most cases load the voting at the current row
    ''' and do nothing when there is none. Reports open in a modeless frmBaseReport, so several can
    ''' stay open at once. The method also calls itself with another tag after publishing. Tags not
    ''' handled here go to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)
        Dim ObjFiltr As CFiltrGlosowania = CType(Filtr, CFiltrGlosowania)
        Dim ObjGlosowanie As CGlosowanie
        Dim ObjRet As New CRet

        Dim Report As CBaseReport
        Dim PrintGlosowania As CPrintGlosowania = Nothing
        Dim frmPrintGlosowania As frmPrintGlosowania = Nothing


        Select Case lStrButtonTag

            ' The tag is caught and left empty, so the base class's handling of PRINT never runs
            ' for this form. The specific print items below are used instead.
            Case "PRINT"

            ' Voting list: shows the options dialog with default settings and builds the report
            ' only when the user confirms. The options dialog is disposed whether or not the user
            ' confirmed.
            Case "PRINTLISTA"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    PrintGlosowania = New CPrintGlosowania
                    frmPrintGlosowania = New frmPrintGlosowania
                    frmPrintGlosowania.Item = PrintGlosowania
                    If frmPrintGlosowania.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        PrintGlosowania = CType(frmPrintGlosowania.Item, CPrintGlosowania)
                        Report = Nothing
                        Report = New CReportGlosowanieLista(ObjGlosowanie, ObjFiltr, PrintGlosowania, Nothing)

                        ' An empty selection formula adds no record filter of its own. Only the
                        ' portal-vote report below sets one.
                        Report.SelectionFormula = ""
                        Dim frm As New frmBaseReport()
                        ' Show is modeless, so this method returns while the report window stays
                        ' open. The report is attached after the window is shown.
                        frm.Show()
                        frm.SetReport(Report)
                    End If
                    frmPrintGlosowania.Dispose()
                End If

            ' Attendance list: asks for a title first, pre-filled from the voting date in
            ' yyyy-MM-dd format. Cancelling the InputBox does not stop the print. DefTitle is then
            ' an empty string and the flow continues to the options dialog.
            Case "PRINTLISTAOB"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)

                If Not IsNothing(ObjGlosowanie) Then
                    Dim Report1 As CBaseReport = Nothing
                    Dim DefTitle As String = "Lista obecności na zebraniu w dniu: " & Format(ObjGlosowanie.Data, "yyyy-MM-dd")
                    DefTitle = InputBox("Podaj tytuł listy", "Wydruk listy", DefTitle)
                    ' The two checkboxes are disabled before the dialog opens, so those two
                    ' options keep whatever the constructor arguments set and the user cannot
                    ' change them for this list.
                    PrintGlosowania = New CPrintGlosowania(CApp.YesNo.No, CApp.YesNo.Yes)
                    frmPrintGlosowania = New frmPrintGlosowania
                    frmPrintGlosowania.ChkBrakGlosu.Enabled = False
                    frmPrintGlosowania.ChkTylkoOdbiorcyWydrukow.Enabled = False
                    frmPrintGlosowania.Item = PrintGlosowania
                    If frmPrintGlosowania.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        PrintGlosowania = CType(frmPrintGlosowania.Item, CPrintGlosowania)
                        Report1 = New CReportGlosowanieListaOb(ObjGlosowanie, ObjFiltr, PrintGlosowania, DefTitle)

                        Report1.SelectionFormula = ""
                        Dim frm As New frmBaseReport()
                        frm.Show()
                        frm.SetReport(Report1)
                    End If
                    frmPrintGlosowania.Dispose()
                End If

            ' The full and short summaries use the same report class and differ only in HideGlosy,
            ' No here and Yes in the short version. Neither shows an options dialog.
            Case "PRINTPODSUMOWANIE"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    PrintGlosowania = New CPrintGlosowania
                    PrintGlosowania.HideGlosy = CApp.YesNo.No
                    Report = Nothing
                    Report = New CReportGlosowaniePods(ObjGlosowanie, ObjFiltr, PrintGlosowania, Nothing)

                    Report.SelectionFormula = ""
                    Dim frm As New frmBaseReport()
                    frm.Show()
                    frm.SetReport(Report)
                End If

            Case "PRINTPODSUMOWANIE_V_SKR"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    PrintGlosowania = New CPrintGlosowania
                    PrintGlosowania.HideGlosy = CApp.YesNo.Yes
                    Report = Nothing
                    Report = New CReportGlosowaniePods(ObjGlosowanie, ObjFiltr, PrintGlosowania, Nothing)

                    Report.SelectionFormula = ""
                    Dim frm As New frmBaseReport()
                    frm.Show()
                    frm.SetReport(Report)
                End If


            ' Combined summary: a current voting is required only to go ahead. The report receives
            ' Nothing instead of that voting, so what it covers comes from the filter and the
            ' options chosen in frmPrintGlosowaniePodsZb.
            Case "PRINTPODSUMOWANIEZB"
                Dim FrmPrintZb As frmPrintGlosowaniePodsZb
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    FrmPrintZb = New frmPrintGlosowaniePodsZb
                    FrmPrintZb.Item = New CPrintGlosowania
                    If FrmPrintZb.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Dim Report2 As CBaseReport
                        Report2 = Nothing
                        Report2 = New CReportGlosowaniePodsZb(Nothing, ObjFiltr, CType(FrmPrintZb.Item, CPrintGlosowania), Nothing)
                        Report2.SelectionFormula = ""
                        Dim frm As New frmBaseReport()
                        frm.Show()
                        frm.SetReport(Report2)
                    End If
                    FrmPrintZb.Dispose()
                End If

            ' Portal-vote report: opens without an options dialog. The selection formula keeps
            ' only the vote rows whose tbGlosy.INet field equals 1.
            Case "PRINTIKM"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    Dim Report3 As CBaseReport = Nothing
                    Report3 = New CReportGlosowanieElvonix(ObjGlosowanie, ObjFiltr, New CPrintGlosowania, Nothing)
                    Report3.SelectionFormula = "{tbGlosy.INet} = 1"
                    Dim frm As New frmBaseReport()
                    frm.Show()
                    frm.SetReport(Report3)
                End If

            ' Individual ballot cards: the address checkbox is locked so the address option keeps
            ' its constructor value, and the card report is built from the confirmed options.
            Case "PRINTKARTY"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)

                If Not IsNothing(ObjGlosowanie) Then
                    Dim Report1 As CBaseReport = Nothing
                    PrintGlosowania = New CPrintGlosowania(CApp.YesNo.No, CApp.YesNo.Yes)
                    frmPrintGlosowania = New frmPrintGlosowania
                    frmPrintGlosowania.ChkAdres.Enabled = False


                    frmPrintGlosowania.Item = PrintGlosowania
                    If frmPrintGlosowania.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                        PrintGlosowania = CType(frmPrintGlosowania.Item, CPrintGlosowania)
                        Report1 = Nothing
                        Report1 = New CReportGlosowanieKarta(ObjGlosowanie, ObjFiltr, PrintGlosowania, Nothing)
                        Report1.SelectionFormula = ""
                        Dim frm As New frmBaseReport()
                        frm.Show()
                        frm.SetReport(Report1)
                    End If
                    frmPrintGlosowania.Dispose()
                End If


            ' Combined ballot cards: like the combined summary, this passes Nothing instead of the
            ' current voting and relies on the filter and the chosen options.
            Case "PRINTKARTYZBIORCZE"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)

                If Not IsNothing(ObjGlosowanie) Then

                    Dim FrmPrintKartyZb As FrmPrintGlosowaniaKartyZb = Nothing
                    Dim Report1 As CBaseReport
                    PrintGlosowania = New CPrintGlosowania
                    FrmPrintKartyZb = New FrmPrintGlosowaniaKartyZb
                    FrmPrintKartyZb.Item = PrintGlosowania

                    If FrmPrintKartyZb.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Report1 = Nothing
                        PrintGlosowania = CType(FrmPrintKartyZb.Item, CPrintGlosowania)
                        ' BrakGlosu is forced to Yes after the dialog, whatever the user set.
                        ' TrescUchwaly then chooses between the report variant that includes the
                        ' resolution text and the one that does not.
                        PrintGlosowania.BrakGlosu = CApp.YesNo.Yes
                        If PrintGlosowania.TrescUchwaly = CApp.YesNo.Yes Then
                            Report1 = New CReportGlosowanieKartaZbTresc(Nothing, ObjFiltr, PrintGlosowania, Nothing)
                        Else
                            Report1 = New CReportGlosowanieKartaZb(Nothing, ObjFiltr, PrintGlosowania, Nothing)
                        End If
                        Dim frm As New frmBaseReport()
                        frm.Show()
                        frm.SetReport(Report1)
                    End If
                    ' The dialog is disposed and the reference cleared on the OK path and the
                    ' cancel path alike.
                    FrmPrintKartyZb.Dispose()
                    FrmPrintKartyZb = Nothing
                End If

            Case "DELETE"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    ' IsAllow returns a CRet. When BResult is False it carries the refusal, which
                    ' the Else branch shows through ObjRet.MessageBox. The actual delete is left
                    ' to the base PVButtonClick.
                    ObjRet = ObjGlosowanie.IsAllow(CBaseDbObject.SecAction.Delete)
                    If ObjRet.BResult Then
                        ' A voting published in ELVONIX cannot be deleted locally. It has to be
                        ' withdrawn with DELETEFROMIKM first. The permission check comes before
                        ' this, so a user without delete rights sees the permission message
                        ' instead.
                        If ObjGlosowanie.Elvonix = CApp.YesNo.No Then
                            MyBase.PVButtonClick(lStrButtonTag)
                        Else
                            MsgBox("Nie można usunąć. Głosowanie jest udostępnione w ELVONIX!", MsgBoxStyle.Exclamation, "Usuwanie")
                        End If
                    Else
                        ObjRet.MessageBox("Usuwanie głosowania", MsgBoxStyle.Information)
                    End If
                End If


            ' Publish flow: check that the voting is unpublished, ask for the portal password,
            ' upload the voting, mark it and save it locally, optionally prepare e-mails, then
            ' refresh the grid. Unlike withdrawal, no blank-password check is made before the
            ' upload.
            Case "SENDTOIKM"
                Dim FrmInetPwd As New frmPwd
                Dim TxtPwd As String = ""
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) AndAlso ObjGlosowanie.Elvonix = CApp.YesNo.No Then

                    ' The password dialog is shown modally rather than inside the MDI frame, and
                    ' it is pre-filled with the password remembered from earlier portal actions.
                    FrmInetPwd.MdiParent = Nothing
                    FrmInetPwd.Item = ObjApp.INetPwd
                    ' Mapping OK and Close to AcceptButton and CancelButton lets Enter confirm and
                    ' Esc cancel the password dialog.
                    FrmInetPwd.AcceptButton = CType(FrmInetPwd.BtOk, IButtonControl)
                    FrmInetPwd.CancelButton = CType(FrmInetPwd.BtClose, IButtonControl)
                    FrmInetPwd.ShowDialog(Me)
                    If FrmInetPwd.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' The password is stored only when the dialog ends with OK, so later
                        ' portal actions in this session get it pre-filled.
                        ObjApp.INetPwd = CStr(FrmInetPwd.Item)
                        Try
                            Cursor = Cursors.WaitCursor
                            ' The local Elvonix flag is set only after the portal has accepted the
                            ' voting. If ElvonixAddItem fails or throws, the record stays unpublished
                            ' and unchanged.
                            ObjRet = ObjGlosowanie.ElvonixAddItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd)
                            ' The cursor is reset before any message box can appear. The Catch
                            ' block resets it too, so a thrown exception does not leave the wait
                            ' cursor on.
                            Cursor = Cursors.Default
                            If ObjRet.BResult Then
                                ObjGlosowanie.Elvonix = CApp.YesNo.Yes
                                ' If this save fails, the portal already holds the voting but the
                                ' record in the database is not updated. The error is shown and
                                ' the grid is still reloaded from the database below.
                                ObjRet = ObjGlosowanie.Save()
                                If ObjRet.BResult Then
                                    ' The e-mail step runs before FillDataGrid, so the grid has
                                    ' not been reloaded and the current row still points at the
                                    ' voting just published. The recursive calls below read that
                                    ' row again.
                                    If MsgBox("Czy chcesz przygotować powiadomienia e-mail do właścicieli?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Powiadomienia E-mail") = MsgBoxResult.Yes Then
                                        Dim FrmEmail As New FrmGlosowanieWyborPowEmail
                                        Dim ObjEmail As New CGlosowanieWyborPowEmail
                                        FrmEmail.PVSetItem(ObjEmail)
                                        If FrmEmail.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                            ' The form can be disposed before the choice is read
                                            ' because the choice is stored in ObjEmail, not in the
                                            ' form.
                                            FrmEmail.Dispose()

                                            Select Case ObjEmail.Wybor
                                                Case CGlosowanieWyborPowEmail.EWybor.EmailZwykly
                                                    ' No menu item carries this tag, so this call is the
                                                    ' only way to reach the notification-text case.
                                                    PVButtonClick("SENDEMAILADDTOIKM")
                                                Case CGlosowanieWyborPowEmail.EWybor.EmailGlosowanie
                                                    PVButtonClick("PRZESYLKI_EMAIL_GLOSY_EMAIL")

                                            End Select

                                        Else
                                            FrmEmail.Dispose()
                                        End If
                                    End If
                                Else
                                    ObjRet.MessageBox("Zapis", MsgBoxStyle.Information)
                                End If

                                ' Reloading makes the ELVONIX column show TAK for the published
                                ' voting. This also happens after a failed save.
                                FillDataGrid()
                            Else
                                ObjRet.MessageBox("Aktualizacja ELVONIX", MsgBoxStyle.Information)
                            End If
                        Catch ex As Exception
                            Cursor = Cursors.Default
                            MsgBox("Błąd: " & ex.Message, MsgBoxStyle.Exclamation, "Aktualizacja ELVONIX")
                        End Try
                    End If
                Else
                    MsgBox("Głosowanie jest już dostępne w ELVONIX!", MsgBoxStyle.Exclamation, "Aktualizacja ELVONIX")
                End If

            ' Bulk entry collects every vote of every selected unpublished voting into one
            ' CGlosyZb, one CGlosZb per pair of voting and vote. Published votings are skipped
            ' without a message. For example, three selected votings with 40 votes each, one of
            ' them published, give 80 entries.
            Case "WPROWADZGLOSYZB"
                Dim FrmGlosyZb As frmGlosyZb
                Dim ObjGlosyZb As New CGlosyZb
                Dim ArrSelInd As ArrayList = DtGrid.PVGetSelectedRows()
                Dim Wsk As Integer
                Dim ObjGlos As CGlos
                If ArrSelInd.Count > 1 Then
                    Cursor = Cursors.WaitCursor
                    Dim ObjPosGlos As CGlosyZb.CGlosZb = Nothing

                    For Each Wsk In ArrSelInd
                        ObjGlosowanie = CType(GetDbItemAtRow(Wsk), CGlosowanie)
                        If Not IsNothing(ObjGlosowanie) Then
                            If ObjGlosowanie.Elvonix = CApp.YesNo.No Then
                                ' Reading Glosy for each voting can take a while across many rows,
                                ' which is why the wait cursor is set around the whole loop.
                                For Each ObjGlos In ObjGlosowanie.Glosy
                                    ObjPosGlos = New CGlosyZb.CGlosZb(ObjGlosowanie, ObjGlos)
                                    ObjGlosyZb.Add(ObjPosGlos)
                                Next
                            End If
                        End If
                    Next
                    Cursor = Cursors.Default

                    ' The dialog opens only when at least one entry was collected. Selecting only
                    ' published votings leads to the message instead. After the dialog closes, the
                    ' grid is reloaded whatever the user did in it.
                    If ObjGlosyZb.Count > 0 Then
                        FrmGlosyZb = New frmGlosyZb
                        FrmGlosyZb.Item = ObjGlosyZb
                        FrmGlosyZb.ShowDialog(Me)
                        FrmGlosyZb.Dispose()
                        FillDataGrid()
                    Else
                        MsgBox("Brak głosowań z możliwością nanoszenia głosów!", MsgBoxStyle.Exclamation, "Nanoszenie głosów")
                    End If

                Else
                    MsgBox("Fumkcja służy do nanoszenia głosów w wielu głosowaniach jednocześnie. Zaznacz więcej niż jedno głosowanie.", MsgBoxStyle.Exclamation, "Zbiorcze nanoszenie głosów")
                End If

            Case "GETFROMIKM"

                ' The portal client is built from the license owner's service name before any
                ' check, and both download paths share it.
                Dim ELVONIXKsiegi As New pvinetksiegi(ObjApp.LicenseOwner.INetServiceName)
                Dim FrmInetPwd As New frmPwd
                Dim ParamDataSet As DataSet = Nothing
                Dim ResDataSet As DataSet = Nothing
                Dim TxtPwd As String = ""
                ' Download has two paths: more than one selected row, which loops over the
                ' selection, or a single row, which uses the current row. With no current row
                ' nothing happens at all.
                If DtGrid.CurrentRowIndex >= 0 Then
                    Dim ArrSelInd As ArrayList = DtGrid.PVGetSelectedRows()
                    Dim Wsk As Integer

                    ' The password is asked once for the whole selection. Each voting is then
                    ' handled on its own with its own messages, so five selected votings can
                    ' produce five message boxes.
                    If ArrSelInd.Count > 1 Then

                        FrmInetPwd.MdiParent = Nothing
                        FrmInetPwd.Item = ObjApp.INetPwd
                        FrmInetPwd.AcceptButton = CType(FrmInetPwd.BtOk, IButtonControl)
                        FrmInetPwd.CancelButton = CType(FrmInetPwd.BtClose, IButtonControl)
                        FrmInetPwd.ShowDialog(Me)
                        If FrmInetPwd.DialogResult = Windows.Forms.DialogResult.OK Then
                            ObjApp.INetPwd = CStr(FrmInetPwd.Item)

                            ' The Try is inside the loop, so an exception for one voting is
                            ' reported and the loop moves on to the next selected row.
                            For Each Wsk In ArrSelInd
                                ObjGlosowanie = CType(GetDbItemAtRow(Wsk), CGlosowanie)
                                If Not IsNothing(ObjGlosowanie) Then
                                    If ObjGlosowanie.Elvonix = CApp.YesNo.Yes Then
                                        ParamDataSet = New DataSet
                                        ' The parameter set is built for the CGlosy name, the same
                                        ' name passed to GetItem, so the portal returns vote data
                                        ' for this voting.
                                        ObjRet = ObjGlosowanie.CreateElvonixParamDataSet(ParamDataSet, "CGlosy")
                                        If ObjRet.BResult Then
                                            Try
                                                Cursor = Cursors.WaitCursor
                                                ResDataSet = ELVONIXKsiegi.GetItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd, "CGlosy", ParamDataSet)
                                                Cursor = Cursors.Default
                                                If Not IsNothing(ResDataSet) Then
                                                    Dim UpdateCount As Integer = 0
                                                    ' UpdateFromElvonixDataSet applies the downloaded
                                                    ' rows to the voting and reports through UpdateCount
                                                    ' how many votes changed.
                                                    ObjRet = ObjGlosowanie.UpdateFromElvonixDataSet(ResDataSet, UpdateCount)
                                                    If ObjRet.BResult Then
                                                        ' Save runs only when UpdateCount is above zero.
                                                        ' With 0 the database is not written and only the
                                                        ' no-new-votes message appears. With a count of 3,
                                                        ' the voting is saved and the grid reloaded.
                                                        If UpdateCount > 0 Then
                                                            ObjRet = ObjGlosowanie.Save()
                                                            If ObjRet.BResult Then
                                                                MsgBox(ObjGlosowanie.Nazwa & ": zaktualizowano " & UpdateCount & " głosów.", MsgBoxStyle.Information, "Pobieranie z ELVONIX")
                                                                FillDataGrid()
                                                            Else
                                                                ObjRet.MessageBox(ObjGlosowanie.Nazwa & "Zapisywanie zmian", MsgBoxStyle.Information)
                                                            End If
                                                        Else
                                                            MsgBox(ObjGlosowanie.Nazwa & ": brak nowych głosów.", MsgBoxStyle.Information, "Pobieranie z ELVONIX")
                                                        End If
                                                    Else
                                                        ObjRet.MessageBox(ObjGlosowanie.Nazwa & ": pobieranie z ELVONIX", MsgBoxStyle.Information)
                                                    End If
                                                Else
                                                    MsgBox(ObjGlosowanie.Nazwa & ":Błąd: Brak danych.", MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")
                                                End If
                                            Catch ex As Exception
                                                Cursor = Cursors.Default
                                                MsgBox(ObjGlosowanie.Nazwa & ":Błąd: " & ex.Message, MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")

                                            End Try
                                        Else
                                            ObjRet.MessageBox("Błąd", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        MsgBox("Głosowanie " & ObjGlosowanie.Nazwa & " nie jest udostępnione w ELVONIX!", MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")
                                    End If

                                End If
                            Next
                        End If
                        FrmInetPwd.Dispose()
                    Else

                        ' Single-row path: the current row must be a published voting before the
                        ' password is asked for. Otherwise the not-published message is shown.
                        ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                        If Not IsNothing(ObjGlosowanie) AndAlso ObjGlosowanie.Elvonix = CApp.YesNo.Yes Then
                            FrmInetPwd.MdiParent = Nothing
                            FrmInetPwd.Item = ObjApp.INetPwd
                            FrmInetPwd.AcceptButton = CType(FrmInetPwd.BtOk, IButtonControl)
                            FrmInetPwd.CancelButton = CType(FrmInetPwd.BtClose, IButtonControl)
                            FrmInetPwd.ShowDialog(Me)
                            If FrmInetPwd.DialogResult = Windows.Forms.DialogResult.OK Then
                                ObjApp.INetPwd = CStr(FrmInetPwd.Item)
                                ' A password that is blank after Trim stops the download with no
                                ' message, even though the dialog ended with OK.
                                If Trim(ObjApp.INetPwd) <> "" Then
                                    ParamDataSet = New DataSet
                                    ObjRet = ObjGlosowanie.CreateElvonixParamDataSet(ParamDataSet, "CGlosy")
                                    If ObjRet.BResult Then
                                        Try
                                            Cursor = Cursors.WaitCursor
                                            ResDataSet = ELVONIXKsiegi.GetItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd, "CGlosy", ParamDataSet)
                                            Cursor = Cursors.Default
                                            If Not IsNothing(ResDataSet) Then
                                                Dim UpdateCount As Integer = 0
                                                ObjRet = ObjGlosowanie.UpdateFromElvonixDataSet(ResDataSet, UpdateCount)
                                                If ObjRet.BResult Then
                                                    If UpdateCount > 0 Then
                                                        ObjRet = ObjGlosowanie.Save()
                                                        If ObjRet.BResult Then
                                                            MsgBox("Zaktualizowano " & UpdateCount & " głosów.", MsgBoxStyle.Information, "Pobieranie z ELVONIX")
                                                            FillDataGrid()
                                                        Else
                                                            ObjRet.MessageBox("Zapisywanie zmian", MsgBoxStyle.Information)
                                                        End If
                                                    Else
                                                        MsgBox("Brak nowych głosów.", MsgBoxStyle.Information, "Pobieranie z ELVONIX")
                                                    End If
                                                Else
                                                    ObjRet.MessageBox("Pobieranie z ELVONIX", MsgBoxStyle.Information)
                                                End If
                                            Else
                                                MsgBox("Błąd: Brak danych.", MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")
                                            End If
                                        Catch ex As Exception
                                            Cursor = Cursors.Default
                                            MsgBox("Błąd: " & ex.Message, MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")

                                        End Try
                                    Else
                                        ObjRet.MessageBox("Błąd", MsgBoxStyle.Information)
                                    End If
                                End If
                            End If
                        Else
                            MsgBox("Głosowanie nie jest udostępnione w ELVONIX!", MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")
                        End If

                    End If

                End If

            ' Downloads votes for all registers of the license owner at once, with a cut-off time,
            ' a preview list and one update across the registers.
            Case "GETFROMIKMALLEW"
                ' The role is checked here as well as in the menu, so reaching this tag by any
                ' route still needs GlobalGlosyElvonix.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.GlobalGlosyElvonix, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wymaganych uprawnień!", MsgBoxStyle.Exclamation, "Pobieranie głosów z ELVONIX")
                Else
                    Dim GlosTools As New CGlosowaniaTools
                    ' The cut-off time starts at the value GetGlosyAllLastDateTime reads from the
                    ' main configuration database. Together with the remembered password, the user
                    ' can change it in FrmGlosyAllParams.
                    Dim GlosAllParams As New CGlosyAllParams(GlosTools.GetGlosyAllLastDateTime(ObjApp.MainConfig.Db))
                    GlosAllParams.Pwd = ObjApp.INetPwd
                    Dim FrmGlosAllParams As New FrmGlosyAllParams
                    FrmGlosAllParams.PVSetItem(GlosAllParams)
                    FrmGlosAllParams.ShowDialog(Me)
                    If FrmGlosAllParams.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' The password is remembered from the parameters object, the same object
                        ' the dialog edited.
                        ObjApp.INetPwd = CStr(GlosAllParams.Pwd)
                        Dim CollGlosElvonix As System.Collections.Generic.List(Of CGlosowaniaTools.CGlosElvonix) = Nothing
                        ' Votes are requested for every register in the license owner's Ewidencje,
                        ' limited by the chosen cut-off, and come back in CollGlosElvonix only
                        ' when BResult is True.
                        ObjRet = GlosTools.GetGlosyAllCollFromElvonix(ObjApp.LicenseOwner.INetServiceName,
                                                                  ObjApp.LicenseOwner.INetKod,
                                                                  ObjApp.INetPwd,
                                                                  ObjApp.MainConfig.LicenseOwner.Ewidencje,
                                                                  GlosAllParams.Data,
                                                                  CollGlosElvonix)
                        If ObjRet.BResult Then
                            ' An empty collection only reports the cut-off time, formatted to
                            ' hundredths of a second, and nothing is written.
                            If CollGlosElvonix.Count > 0 Then
                                Dim FrmGlosElvonixLista As New FrmGlosyAllLista
                                FrmGlosElvonixLista.PVSetItem(CollGlosElvonix)
                                ' The preview list has to be confirmed. Closing it any other way
                                ' writes nothing and records no event.
                                If FrmGlosElvonixLista.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                    Dim UpdateCount As Integer = 0
                                    Dim DataGlosow As Date = GlosAllParams.Data
                                    ' The update uses the main configuration's logon information
                                    ' so it can write into each register's data, and it reports
                                    ' the total through UpdateCount.
                                    ObjRet = GlosTools.UpdateGlosyAllEw(CollGlosElvonix,
                                                                        ObjApp.MainConfig.LogOnInfo,
                                                                        DataGlosow,
                                                                        UpdateCount)
                                    If ObjRet.BResult Then
                                        ' The global event is recorded only after a successful
                                        ' update. It stores DataGlosow, as it stands after
                                        ' UpdateGlosyAllEw, formatted to hundredths of a second.
                                        ObjApp.AddGlobalEvent(CGlobalEvent.eType.ImportGlobalGlosy, CGlobalEvent.ePriority.None, Format(DataGlosow, "yyyy-MM-dd HH:mm:ss.ff"))
                                        MsgBox("Zaktualizowano " & UpdateCount & " głosów.", MsgBoxStyle.Information, "Pobieranie głosów z ELVONIX")
                                    Else
                                        ObjRet.MessageBox("Pobieranie głosów z ELVONIX", MsgBoxStyle.Information)
                                    End If
                                End If
                                FrmGlosElvonixLista.Dispose()
                            Else
                                MsgBox("Brak głosów oddanych po " & Format(GlosAllParams.Data, "yyyy-MM-dd HH:mm:ss.ff"), MsgBoxStyle.Information, "Pobieranie głosów z ELVONIX")
                            End If
                        Else
                            ObjRet.MessageBox("Pobieranie głosów z ELVONIX", MsgBoxStyle.Information)
                        End If
                    End If
                    FrmGlosAllParams.Dispose()
                End If

            ' Withdrawal: after a warning to download votes first and a password prompt, the
            ' portal is asked to delete the voting, and the local flag is cleared only on success.
            Case "DELETEFROMIKM"
                Dim ELVONIXKsiegi As New pvinetksiegi(ObjApp.LicenseOwner.INetServiceName)
                Dim FrmInetPwd As New frmPwd
                Dim ParamDataSet As DataSet = Nothing
                Dim ResTxt As String = ""
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)

                If Not IsNothing(ObjGlosowanie) AndAlso ObjGlosowanie.Elvonix = CApp.YesNo.Yes Then
                    ' Once Elvonix is set back to No, GETFROMIKM refuses this voting. Votes not
                    ' downloaded before withdrawal can then no longer be pulled in through this
                    ' window.
                    If MsgBox("Uwaga! Przed usunięciem głosowania z ELVONIX należy pobrać oddane głosy! Kontynuować usuwanie głosowania?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Usuwanie z ELVONIX") = MsgBoxResult.Yes Then
                        FrmInetPwd.MdiParent = Nothing
                        FrmInetPwd.Item = ObjApp.INetPwd
                        FrmInetPwd.AcceptButton = CType(FrmInetPwd.BtOk, IButtonControl)
                        FrmInetPwd.CancelButton = CType(FrmInetPwd.BtClose, IButtonControl)

                        FrmInetPwd.ShowDialog(Me)
                        If FrmInetPwd.DialogResult = Windows.Forms.DialogResult.OK Then
                            ObjApp.INetPwd = CStr(FrmInetPwd.Item)
                            If Trim(ObjApp.INetPwd) <> "" Then
                                ParamDataSet = New DataSet
                                ' The parameter set and DelItem both use the CGlosowanie name, so
                                ' the whole voting is removed from the portal, whereas download
                                ' uses CGlosy for its votes.
                                ObjRet = ObjGlosowanie.CreateElvonixParamDataSet(ParamDataSet, "CGlosowanie")
                                If ObjRet.BResult Then
                                    Try
                                        Cursor = Cursors.WaitCursor
                                        ResTxt = ELVONIXKsiegi.DelItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd, "CGlosowanie", ParamDataSet)
                                        Cursor = Cursors.Default
                                        ' Only a reply starting with "200" counts as success, and
                                        ' only then is the local Elvonix flag cleared. Any other reply
                                        ' leaves the voting marked as published.
                                        If Strings.Left(ResTxt, 3) = "200" Then

                                            ' The flag is cleared in memory and saved. If the save
                                            ' fails, the portal no longer has the voting while the
                                            ' stored record still says published. The error is
                                            ' shown and the grid is not reloaded.
                                            ObjGlosowanie.Elvonix = CApp.YesNo.No
                                            ObjRet = ObjGlosowanie.Save()
                                            If ObjRet.BResult Then
                                                MsgBox("Usunięto z ELVONIX", MsgBoxStyle.Information, "Usuwanie z ELVONIX")
                                                FillDataGrid()
                                            Else
                                                ObjRet.MessageBox("Zapisywanie zmian", MsgBoxStyle.Information)
                                            End If
                                        Else
                                            MsgBox("Błąd: ", MsgBoxStyle.Exclamation, "Usuwanie z ELVONIX")
                                        End If
                                    Catch ex As Exception
                                        Cursor = Cursors.Default
                                        MsgBox("Błąd: " & ex.Message, MsgBoxStyle.Exclamation, "Usuwanie z ELVONIX")

                                    End Try
                                Else
                                    ObjRet.MessageBox("Błąd", MsgBoxStyle.Information)
                                End If
                            End If
                        End If

                    End If

                Else
                    MsgBox("Głosowanie nie jest udostępnione w ELVONIX!", MsgBoxStyle.Exclamation, "Pobieranie z ELVONIX")
                End If

            ' Opens an e-mail template through the MDI frame, with the voting name as subject and
            ' an empty body, and shows the returned message only on failure.
            Case "SENDEMAIL"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    Dim Tytol As String = ""
                    Dim Tresc As String = ""
                    Tytol = ObjGlosowanie.Nazwa
                    ObjRet = ObjApp.FrmMdi.NewEmailTemplate(ObjGlosowanie, Tytol, "")
                    If Not ObjRet.BResult Then
                        ObjRet.MessageBox("Wysyłka powiadomień E-mail", MsgBoxStyle.Information)
                    End If
                End If

            ' Builds the notification body from a fixed opening sentence, a word for the voting's
            ' kind and its name. A Rodzaj other than the two listed adds no word, so the text goes
            ' straight on to the colon and name.
            Case "SENDEMAILADDTOIKM"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)
                If Not IsNothing(ObjGlosowanie) Then
                    Dim Tytol As String = ""
                    Dim Tresc As String = ""
                    Tytol = ObjGlosowanie.Nazwa
                    Tresc = "Uprzejmie informujemy, że w Internetowej Kartotece Mieszkańca dostępna jest nowa "
                    Select Case ObjGlosowanie.Rodzaj
                        Case CGlosowanie.ERodzaj.Glosowanie : Tresc &= "uchwała"
                        Case CGlosowanie.ERodzaj.Ankieta : Tresc &= "ankieta"
                    End Select
                    Tresc &= ": " & ObjGlosowanie.Nazwa & "."

                    ' Depending on configuration, the body can get a second line with the DataOd
                    ' to DataDo period in yyyy-MM-dd format and a further line with the configured
                    ' free text. Blank free text is skipped.
                    If ObjApp.Config.GlosEmailDaty = CApp.YesNo.Yes Then
                        Tresc &= vbNewLine & "Głosy można oddawać od dnia " & Format(ObjGlosowanie.DataOd, "yyyy-MM-dd") & " do dnia " & Format(ObjGlosowanie.DataDo, "yyyy-MM-dd") & "."
                    End If
                    If Trim(ObjApp.Config.GlosEmailTekst) <> "" Then
                        Tresc &= vbNewLine & ObjApp.Config.GlosEmailTekst
                    End If


                    ObjRet = ObjApp.FrmMdi.NewEmailTemplate(ObjGlosowanie, Tytol, Tresc)
                    If Not ObjRet.BResult Then
                        ObjRet.MessageBox("Wysyłka powiadomień E-mail", MsgBoxStyle.Information)
                    End If

                End If

            ' Creates individual e-mail messages that let recipients vote directly. It needs an
            ' e-mail folder for the voting context and warns, but lets the user go on, when the
            ' voting is unpublished.
            Case "PRZESYLKI_EMAIL_GLOSY_EMAIL"
                ObjGlosowanie = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CGlosowanie)

                If Not IsNothing(ObjGlosowanie) Then
                    Dim ListaPowiadomien As New List(Of CPrzesylkaEmail)
                    Dim FolderPrzesylkiEmail As CFolderPrzesylekEmail
                    Dim WskUdz As Integer

                    ' Exit Sub leaves PVButtonClick entirely, so nothing after the Select runs.
                    ' The folder is fetched again below to be used.
                    If IsNothing(ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Glosowania)) Then
                        MsgBox("Brak folderu przesyłek e-mail dla głosowań!")
                        Exit Sub

                    End If

                    If ObjGlosowanie.Elvonix = CApp.YesNo.No Then
                        If MsgBox("Głosowanie nie jest udostępnione w ELVONIX. Czy mimo to chcesz utworzyć przesyłki e-mail?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Tworzenie przesyłek e-mail") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If

                    FolderPrzesylkiEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Glosowania)
                    ' CreatePrzesylkiEmail fills ListaPowiadomien from the voting, using the
                    ' portal codes, the license owner's web address, the current user, the year of
                    ' the register's current period and the configuration.
                    ObjRet = ObjGlosowanie.CreatePrzesylkiEmail(ListaPowiadomien, FolderPrzesylkiEmail, ObjApp.LicenseOwner.INetKod, ObjApp.Ewidencja.INetKod, ObjApp.LicenseOwner.INetHttpAddress(), ObjApp.CurrentUser, ObjApp.Ewidencja.AktOkres.Rok, ObjApp.Config)

                    If ObjRet.BResult Then
                        ' The count shown for confirmation is the number of messages built. If it
                        ' is 0 and the user answers Yes, nothing further is shown.
                        If MsgBox("Utworzyć " & ListaPowiadomien.Count & " przesyłek e-mail?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Tworzenie przesylek e-mail") = MsgBoxResult.Yes Then
                            Dim Ok As Integer = 0
                            If ListaPowiadomien.Count > 0 Then
                                ' Only the first message's body length is tested. If it is over
                                ' 5000 characters, no message is saved at all.
                                If ListaPowiadomien(0).Tresc.Length <= 5000 Then
                                    For Each FPowiadomienie As CPrzesylkaEmail In ListaPowiadomien
                                        ' Each message is saved in its own transaction, so one
                                        ' failure rolls back only that message. Ok counts the
                                        ' commits, so 48 successes out of 50 report 48.
                                        FPowiadomienie.BeginTrans()
                                        ObjRet = FPowiadomienie.Save()

                                        If ObjRet.BResult Then
                                            FPowiadomienie.CommitTrans()
                                            Ok += 1
                                        Else
                                            FPowiadomienie.RollbackTrans()
                                        End If
                                    Next

                                    MsgBox("Utworzono " & Ok & " przesyłek e mail.", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                                Else
                                    MsgBox("Opis uchwały jest za długi do przesłania jako treść wiadomości e-mail!")
                                End If
                            End If
                        End If
                    Else
                        ObjRet.MessageBox("Tworzenie przesyłek e-mail", MsgBoxStyle.Information)
                    End If
                End If

            ' Every other tag, including the base grid's own buttons and Delete once its checks
            ' pass, is handled by the base class.
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' Reacts to grid events. After each fill the window title shows the row count, for example
    ''' Głosowania (12). After a voting is added or updated, focus moves to the row with the same
    ''' Id.
    ''' </summary>
    Private Sub frmDokumentyCzynszowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                Text = "Głosowania (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrGlosowania = CType(e.Item, CFiltrGlosowania)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjGlosowanie As CGlosowanie = CType(e.Item, CGlosowanie)
                ' The grid is reloaded in date order, so the saved voting's row is looked up by Id
                ' instead of keeping the old row index.
                SetFocusRow(FindRowInDataView("Id", lObjGlosowanie.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    ''' <summary>
    ''' Returns a new frmGlosowanie as the editor for adding or changing a voting.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmGlosowanie
    End Function

    ''' <summary>
    ''' Builds the object for the editor. A tag Id above 0 loads that voting with Fill, while an Id
    ''' of 0 or less returns a new empty CGlosowanie for adding.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjGlosowanie As New CGlosowanie
        Dim ObjFiltr As CFiltrGlosowania = CType(Filtr, CFiltrGlosowania)
        If lObjTag.Id > 0 Then
            lObjGlosowanie.Fill(lObjTag.Id)
        End If

        Return lObjGlosowanie
    End Function

End Class
