' Lists every account from V_KONTA_ALL with its principal amount, interest and net balance up to
' the filter's period, and offers single-account and bulk actions from tagged menu items.
' PVButtonClick dispatches on the item tag. Some actions run at once: opening an account,
' automatic settlement and the list reports. Others open a child dialog kept in a WithEvents
' field, and that field's PVFormEvent handler finishes the work when the dialog reports OK. The
' date dialog leads into ObliczOdsetki, which rewrites stored interest in tbRozrachunkiKs and
' refills the grid. Handlers read the shared filter from Me.Filtr and expect it to be a
' CFiltrRozrachunkiKsSlAll.
Imports torlerel.VB6

Public NotInheritable Class frmRozrachunkiKsPozSlAll

    ''' <summary>
    ''' One dialog instance serves all four tags PRINTWEZW, PRINTPOTW, SENDEMAILWEZW and
    ''' SENDEMAILPOTW. While it is not Nothing, none of those tags opens a new one. Its handler
    ''' resets it to Nothing on OK and on CLOSE.
    ''' </summary>
    Private WithEvents fWezwPotw As frmWezwPotw
    ''' <summary>
    ''' Date dialog opened by OBLICZODSETKI. Its OK event is what actually starts ObliczOdsetki.
    ''' </summary>
    Private WithEvents fData As frmChangeDate
    ''' <summary>
    ''' Progress window used only during ROZLICZAUTO. It is closed and set to Nothing once the
    ''' account loop ends.
    ''' </summary>
    Private WithEvents fProgress As frmProgress

    ''' <summary>
    ''' Replaced on every ZESTBANK click. Its handler clears it after any event it receives.
    ''' </summary>
    Private WithEvents fPrintRozrCzZestBank As frmPrintRozrCzZestBank

    ''' <summary>
    ''' Access to this form depends on the role built here against the application database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.RozrachunkiKontKsWlascicieliLokali)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' Each SELECT column is a plain value or an ISNULL-guarded sum, because the LEFT OUTER
            ' JOINs leave NULLs for accounts with no matching rows. Kwota is the ROZRACH sum.
            ' KwotaOdsetek adds ROZRACH, ODS and ODSNOTYR interest. Saldo subtracts all three from
            ' Kwota. Example: Kwota 500, ROZRACH interest 20, ODS 5 and no ODSNOTYR row give
            ' KwotaOdsetek 25 and Saldo 475.
            Dim lObjSC As New CSqlCommand
            Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)
            Dim lStrWhereCommand As String

            lStrWhereCommand = ""
            lObjSC.Command = "SELECT V_KONTA_ALL.Id AS IdKonta,tbKonta.Nazwa AS NazwaKontaSynt, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, ISNULL(ROZRACH.Kwota, 0) AS Kwota, ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek, ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) - ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo"
            ' Despite its name, lStrWhereCommand collects the whole FROM clause with its joined
            ' subqueries and is assigned to From below.
            lStrWhereCommand = lStrWhereCommand & " FROM V_KONTA_ALL LEFT OUTER JOIN "
            lStrWhereCommand = lStrWhereCommand & "        (SELECT V_KONTA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkoweKs.Kwota) AS KwotaOdsetek "
            ' ODSNOTYR sums interest documents per account value. The IdPozycjiSlownika condition
            ' also matches when both sides are NULL, so accounts without a dictionary position
            ' still pick up their documents.
            lStrWhereCommand = lStrWhereCommand & "         FROM tbDokumentyOdsetkoweKs INNER JOIN V_KONTA_ALL ON tbDokumentyOdsetkoweKs.IdKonta = V_KONTA_ALL.Id AND (tbDokumentyOdsetkoweKs.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika OR tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL AND V_KONTA_ALL.IdPozycjiSlownika IS NULL) INNER JOIN tbOkresy ON tbDokumentyOdsetkoweKs.IdOkresu = tbOkresy.Id"
            ' Only documents tied to neither a settlement item nor a document are counted here.
            ' All three subqueries use the same @RokMiesiacDo cutoff, so every amount in a row
            ' describes the same point in time.
            lStrWhereCommand = lStrWhereCommand & "         WHERE      (tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkoweKs.IdDokumentu IS NULL) AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) "
            ' Each subquery groups by NrKontaValue and returns at most one row per account value,
            ' so the joins cannot duplicate account rows.
            lStrWhereCommand = lStrWhereCommand & "         GROUP BY V_KONTA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"
            lStrWhereCommand = lStrWhereCommand & "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS_ODSETKI WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ODS ON V_KONTA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"
            lStrWhereCommand = lStrWhereCommand & "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH ON V_KONTA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"
            ' tbPozycjeSlownikow supplies the address columns and tbKonta supplies NazwaKontaSynt.
            ' Both are outer joins, so a missing match leaves those columns NULL rather than
            ' dropping the account.
            lStrWhereCommand = lStrWhereCommand & " tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id"

            lObjSC.From = lStrWhereCommand
            ' Aggregation happens inside the subqueries, so the outer query needs no GROUP BY.
            lObjSC.GroupBy = ""
            ' Sorting uses only the last five characters of the account number. For example,
            ' "202-00003" comes before "201-00012" because "00003" sorts below "00012", whatever
            ' the prefix.
            lObjSC.OrderBy = "ORDER BY RIGHT(V_KONTA_ALL.NrKontaValue,5)"
            Return lObjSC
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As torlerel.CFormDataGridColumns)
        ' The column keys must match the aliases produced by PVSqlCommand: NrKonta, NazwaKonta,
        ' Kwota, KwotaOdsetek and Saldo.
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 70, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKonta", "Nazwa konta", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Kwota", "Saldo nal. gł.", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaOdsetek", "Odsetki", 80, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Saldo", "Saldo", 120, HorizontalAlignment.Right, "### ### ##0.00", True))

        ' Full-row selection lets the email path read the selected row indices through
        ' DtGrid.PVGetSelectedRows.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' The tags given here are the strings that PVOnBaseMnuStripOpening and PVButtonClick
        ' match. A "-" caption with an empty tag adds a separator.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista", "PRINTLISTA", "PRINTLISTA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista - krotność miesięcznego obciążenia", "LISTAKR", "LISTAKR", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Wezwanie do zapłaty", "PRINTWEZW", "PRINTWEZW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Potwierdzenie salda", "PRINTPOTW", "PRINTPOTW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie obciążeń dla banków", "ZESTBANK", "ZESTBANK", Nothing)
        ' Bulk actions go into the extra menu, while reports and letters go into the print menu.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Oblicz odsetki na dzień ...", "OBLICZODSETKI", "OBLICZODSETKI", CApp.GetResIcon("Procent"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Rozlicz rozrachunki automatycznie", "ROZLICZAUTO", "ROZLICZAUTO", CApp.GetResIcon("Ksieguj16"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Utwórz przesyłki e-mail - wezwanie do zapłaty", "SENDEMAILWEZW", "SENDEMAILWEZW", CApp.GetResIcon("SendMail"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "Utwórz przesyłki e-mail - potwierdzenie salda", "SENDEMAILPOTW", "SENDEMAILPOTW", CApp.GetResIcon("SendMail"))
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        ' The filter is read here without a Nothing check, and the conditions below dereference
        ' it.
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)

        ' Most items need a current grid row. VB's And evaluates both operands, so every part of
        ' each condition is computed.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTA", (DtGrid.CurrentRowIndex >= 0))
        ' Payment demands, printed here or emailed at SENDEMAILWEZW, are offered only when the
        ' filter's Saldo is Niedoplata. Balance confirmations have no such limit.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTWEZW", (DtGrid.CurrentRowIndex >= 0) And lObjFiltr.Saldo = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPOTW", (DtGrid.CurrentRowIndex >= 0))
        ' ZESTBANK ignores the grid row and depends only on the register type being Ksiegi.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "ZESTBANK", ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Ksiegi)

        ' Interest calculation also requires the filter's Is flag.
        PVSetEnabledToolStripItem(BaseToolStripExt, "OBLICZODSETKI", lObjFiltr.Is And DtGrid.CurrentRowIndex >= 0)

        ' Both email items additionally need the user's WysylanieWiadomosciEMail role, in any role
        ' type and scope.
        PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAILWEZW", (DtGrid.CurrentRowIndex >= 0) And lObjFiltr.Saldo = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))
        PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAILPOTW", (DtGrid.CurrentRowIndex >= 0) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)
        MyBase.PVKlawisze()
        ' With no filter the form stays editable but the grid does not. With a filter the whole
        ' form is read-only. Add and Delete are hidden in both cases.
        If IsNothing(lObjFiltr) Then
            Me.IsEditable = True
            Me.DtGrid.IsEditable = False
        Else
            Me.IsEditable = False
        End If
        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)
    End Sub

    Private Sub frmRozrachunkiKs_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = CType(e.Item, CFiltrRozrachunkiKsSlAll)
                If Not IsNothing(lObjFiltr) Then
                End If

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select
    End Sub

    ''' <summary>
    ''' There is no single-record editor for this list. Rows are opened through the OPEN tag
    ''' instead.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return Nothing
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrRozrachunkiKsPozSlAll()
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return Nothing
    End Function

    ''' <summary>
    ''' Handles each menu tag added in PVSetToolStripMenus, plus OK and OPEN. Any other tag goes to
    ''' the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)
        Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjRet As CRet = Nothing
        Dim lStrWhereCommand As String = ""

        Select Case lStrButtonTag
            Case "OK"
                ' OK is handled as a close of the form.
                MyBase.PVButtonClick("CLOSE")

            Case "OPEN"
                ' OPEN rebuilds the account from the row's NrKontaValue. The form opens only when
                ' that gives an Id above zero, and it shows settlements for the filter's period.
                If Not DtGrid.CurrentRowIndex < 0 Then
                    If Not IsNothing(BaseDataView.Item(DtGrid.CurrentRowIndex)) Then
                        lObjKonto = New CKonto("", BaseDataView.Item(DtGrid.CurrentRowIndex).Item("NrKontaValue"))
                        If lObjKonto.Id > 0 Then
                            lObjRozrachunekKonta = New CRozrachunekKontaKs(ObjApp.Db, lObjKonto, lObjFiltr.Okres)
                            Dim lObjForm As New frmRozrachunkiKonta
                            lObjForm.Item = lObjRozrachunekKonta
                            lObjForm.Show()
                            lObjForm.PVSetFocus("DEFAULT")
                        End If
                    End If
                End If

            Case "OBLICZODSETKI"
                ' The dialog starts at the user's system date. Interest is calculated only after
                ' the dialog raises OK.
                Dim lDataItem As CDateTime = New CDateTime(ObjApp.CurrentUser.Config.DataSystemowa.Date)
                fData = New frmChangeDate
                fData.Item = lDataItem
                fData.Text = "Data odsetek"
                fData.Show()
                fData.PVSetFocus("DEFAULT")

            Case "ROZLICZAUTO"
                Dim lObjRet2 As CRet
                Dim lIntIndex As Integer
                ' The confirmation defaults to No. Every row of BaseDataView is processed, not
                ' only the selected rows.
                If MsgBox("Zarachować automatycznie zapłaty na najstarsze zaległości?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Automatyczne rozliczanie") = MsgBoxResult.Yes Then
                    lObjRet2 = New CRet
                    Cursor.Current = Cursors.WaitCursor
                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(0, "Rozliczanie ...", "Postęp")
                    fProgress.AllowCancel = True
                    fProgress.Show()
                    For lIntIndex = 0 To BaseDataView.Count - 1
                        If Not IsNothing(BaseDataView.Item(lIntIndex)) Then
                            lObjKonto = New CKonto("", BaseDataView.Item(lIntIndex).Item("NrKontaValue"))
                            ' Progress is calculated from the next row number. With 4 rows and
                            ' index 1 it shows CInt((2 / 4) * 100) = 50. Cancel is checked before
                            ' the current account is settled, so the account shown at cancellation
                            ' is skipped.
                            fProgress.ItemProgress = New CProgress(CInt(((lIntIndex + 1) / BaseDataView.Count) * 100), "Rozliczanie ... (" & lIntIndex & " z " & BaseDataView.Count & ")", "Postęp")
                            If fProgress.CancelPresed Then Exit For
                            If lObjKonto.Id > 0 Then
                                ' Each account gets its own settlement object for the filter
                                ' period, and RozliczAuto runs on it.
                                lObjRozrachunekKonta = New CRozrachunekKontaKs(ObjApp.Db, lObjKonto, lObjFiltr.Okres)
                                lObjRet = lObjRozrachunekKonta.RozliczAuto()
                                ' A failure does not stop the loop. The account number and the
                                ' first message of the result are collected in lObjRet2.
                                If Not lObjRet.BResult Then lObjRet2.AddInfoItemBlad(lObjKonto.NrKontaValue & " - " & lObjRet(0))
                            End If
                        End If
                    Next
                    Cursor.Current = Cursors.Default
                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                    End If
                    fProgress = Nothing

                    ' The error list appears only if at least one account failed.
                    If lObjRet2.InfoItems.Count > 0 Then
                        Dim lObjFormInfo As New frmInfoList
                        lObjFormInfo.Item = lObjRet2.InfoItems
                        lObjFormInfo.Show()
                        lObjFormInfo.PVSetFocus("")
                    End If
                    ' The grid is refilled after settlement so the balances shown match the
                    ' database.
                    FillDataGrid()
                End If

            Case "PRINTLISTA"
                ' The list report takes the current filter. The report form is shown before it
                ' receives the report.
                lObjReport = New CReportRozrachunkiKsSlAllLista(lObjFiltr)
                lObjReport.SelectionFormula = ""
                Dim lObjFrmReport As New frmBaseReport
                lObjFrmReport.Show()
                lObjFrmReport.SetReport(lObjReport)

            Case "LISTAKR"
                lObjReport = New CReportRozrachunkiKsSlAllKr(lObjFiltr)
                lObjReport.SelectionFormula = ""
                Dim lObjFrmReport As New frmBaseReport
                lObjFrmReport.Show()
                lObjFrmReport.SetReport(lObjReport)

            Case "PRINTWEZW"
                ' If the shared dialog is already open, clicking the item does nothing.
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    ' The text type chosen here decides the report text, the confirmation wording
                    ' and the attachment name later in fWezwPotw_PVFormEvent.
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty)
                    fWezwPotw.Show()
                    ' The account-card option is disabled after Show, so it cannot be changed for
                    ' this list.
                    fWezwPotw.ChkKartotekaKonta.Enabled = False
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            Case "PRINTPOTW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda)
                    fWezwPotw.Show()
                    fWezwPotw.ChkKartotekaKonta.Enabled = False
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            Case "ZESTBANK"
                fPrintRozrCzZestBank = New frmPrintRozrCzZestBank
                fPrintRozrCzZestBank.Item = New CPrintRozrCzZestBank()
                fPrintRozrCzZestBank.Show()
                fPrintRozrCzZestBank.PVSetFocus("")

            Case "SENDEMAILWEZW"
                ' The email variants differ from the print variants only in the Email destination
                ' passed to CWezwPotw. The email work itself happens in the OK handler.
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty, CWezwPotw.eDestination.Email)
                    fWezwPotw.Show()
                    fWezwPotw.ChkKartotekaKonta.Enabled = False
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            Case "SENDEMAILPOTW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda, CWezwPotw.eDestination.Email)
                    fWezwPotw.Show()
                    fWezwPotw.ChkKartotekaKonta.Enabled = False
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub


    ''' <summary>
    ''' On OK the dialog is closed and the field cleared before any work begins, so a new dialog can
    ''' be opened afterwards. The destination set in the dialog decides between a printed report and
    ''' email messages.
    ''' </summary>
    Private Sub fWezwPotw_PVFormEvent(sender As Form, e As CFormEvent) Handles fWezwPotw.PVFormEvent
        Dim lObjReport As CBaseReport
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fWezwPotw.Close()
                fWezwPotw = Nothing
                Dim lObjWezwPotw As CWezwPotw = e.Item
                Select Case lObjWezwPotw.Destination
                    Case CWezwPotw.eDestination.Printer
                        ' The printed letters use the form's own filter as it stands.
                        lObjReport = New CReportRozrachunkiKsSlAllWezwPotw(CType(Me.Filtr, CFiltrRozrachunkiKsSlAll), lObjWezwPotw, Nothing)
                        lObjReport.SelectionFormula = ""
                        Dim lObjFrmReport As New frmBaseReport
                        lObjFrmReport.Show()
                        lObjFrmReport.SetReport(lObjReport)

                    Case CWezwPotw.eDestination.Email
                        Dim lObjSmtpTools As New CSmtpTools
                        Dim lStrBody As String = ""
                        Dim lStrSubject As String = ""
                        Dim lObjRet As New CRet
                        Dim lObjRet2 As New CRet
                        Dim lStrInfo As String = ""
                        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)

                        ' If the user's SMTP settings fail the check, nothing is sent and the
                        ' message from that check is shown.
                        lObjRet = ObjApp.CurrentUser.SmtpCfgIsOk

                        If lObjRet.BResult Then

                            ' A separate filter copies the period, Saldo and account list. Its
                            ' dictionary-position filter is then changed per recipient without
                            ' altering the form's own filter.
                            Dim lObjFiltr2 As New CFiltrRozrachunkiKsSlAll(lObjFiltr.Okres)
                            lObjFiltr2.Saldo = lObjFiltr.Saldo
                            Dim lObjKontoFiltr As CKonto
                            For Each lObjKontoFiltr In lObjFiltr.Konta
                                lObjFiltr2.Konta.Add(lObjKontoFiltr, Nothing, Nothing, Nothing)
                            Next



                            lStrBody = "W załączeniu przesyłam " & LCase(lObjWezwPotw.Tytul) & "."

                            Dim lIntIndex As Integer
                            ' Only the rows selected in the grid are used. With no selection the
                            ' method exits after a message.
                            Dim lLstRows As ArrayList = DtGrid.PVGetSelectedRows
                            If lLstRows.Count = 0 Then
                                MsgBox("Brak zaznaczonych elementów!", MsgBoxStyle.OkOnly, "Wysyłanie E-mail")
                                Exit Sub
                            End If

                            Dim lObjFolderPrzesylekEmail As CFolderPrzesylekEmail = Nothing
                            ' Messages are saved into the email folder for the settlement context.
                            ' Without one, nothing is created.
                            lObjFolderPrzesylekEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Rozrachunki)
                            If IsNothing(lObjFolderPrzesylekEmail) Then
                                MsgBox("Brak folderu przesyłek e-mail dla rozrachunków! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                                Exit Sub
                            End If

                            ' The list is keyed by dictionary Id and position Id, so several
                            ' selected accounts of one position produce a single recipient. Add
                            ' throws on a duplicate key, and that exception is swallowed. Only
                            ' accounts with Id above zero and type PozycjaSlownika are added.
                            Dim lCollList As New Collections.Specialized.ListDictionary
                            Dim lStrItem As String
                            Dim lObjKonto As CKonto

                            For Each lIntIndex In lLstRows
                                lObjKonto = New CKonto("", BaseDataView.Item(lIntIndex).Item("NrKontaValue"))
                                If lObjKonto.Id > 0 And lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                                    Try
                                        ' Example key: Slownik.Id 12 and PozycjaSlownika.Id 345
                                        ' give "0012_0345". Splitting it back with Left and Right
                                        ' of 4 characters depends on both Ids having at most four
                                        ' digits.
                                        lCollList.Add(Format(lObjKonto.Slownik.Id, "0000") & "_" & Format(lObjKonto.PozycjaSlownika.Id, "0000"), Format(lObjKonto.Slownik.Id, "0000") & "_" & Format(lObjKonto.PozycjaSlownika.Id, "0000"))
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next

                            Select Case lObjWezwPotw.Typ
                                Case CTekst.eTypTekstu.WezwanieDoZaplaty
                                    ' The count in the question is the number of distinct
                                    ' recipients, not the number of selected rows.
                                    lStrInfo = "Utworzyć przesyłki e-mail z wezwaniami do zapłaty dla " & lCollList.Count & " odbiorców?"
                                Case CTekst.eTypTekstu.PotwierdzenieSalda
                                    lStrInfo = "Utworzyć przesyłki e-mail z potwierdzeniami sald dla " & lCollList.Count & " odbiorców?"
                            End Select
                            If MsgBox(lStrInfo, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Wysyłanie") = MsgBoxResult.Yes Then
                                Cursor.Current = Cursors.WaitCursor
                                ' This is a local progress window, separate from the field of the
                                ' same name. Cancelling is not offered.
                                Dim fProgress As New frmProgress
                                fProgress.ItemProgress = New CProgress(0, "Tworzenie przesyłek e-mail ...", "Postęp")
                                fProgress.AllowCancel = False
                                fProgress.Show()

                                Dim lIntCount As Integer = 0
                                Dim lObjCrpReport As CCrpReport = Nothing
                                Dim lStrmReport As System.IO.Stream = Nothing
                                Dim lObjPrzesylkaEmail As CPrzesylkaEmail = Nothing
                                Dim lIntCountSent As Integer = 0

                                For Each lStrItem In lCollList.Values

                                    lIntCount += 1
                                    fProgress.ItemProgress = New CProgress(CInt(((lIntCount) / lCollList.Count) * 100), "Tworzenie przesyłek e-mail ... (" & lIntCount & " z " & lCollList.Count & ")", "Postęp")

                                    ' The dictionary position is rebuilt from the two four-digit
                                    ' halves of the key.
                                    Dim lObjPozSl As New CPozycjaSlownika(CInt(Strings.Right(lStrItem, 4)), New CSlownik(CInt(Strings.Left(lStrItem, 4))))


                                    ' A message is built only when the position has
                                    ' EmailSendOplaty set to Yes and a non-blank Email. Yes with a
                                    ' blank address adds an Uwaga note. No is skipped silently.
                                    If lObjPozSl.EmailSendOplaty = CApp.YesNo.Yes And Not Trim(lObjPozSl.Email) = "" Then
                                        ' Narrowing the copied filter to this position means the
                                        ' report holds only that recipient's accounts.
                                        lObjFiltr2.FiltrPozycjaSlownika.Item = lObjPozSl
                                        lObjFiltr2.FiltrPozycjaSlownika.Is = True
                                        lObjReport = New CReportRozrachunkiKsSlAllWezwPotw(lObjFiltr2, lObjWezwPotw, Nothing)
                                        lObjReport.SelectionFormula = ""
                                        lObjCrpReport = New CCrpReport
                                        lObjRet = lObjCrpReport.SetReport(lObjReport)
                                        If lObjRet.BResult Then
                                            lStrmReport = Nothing
                                            ' The report is exported as PDF into lStrmReport,
                                            ' which was reset to Nothing just before.
                                            lObjRet = lObjCrpReport.Export(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, lStrmReport)
                                            If lObjRet.BResult Then
                                                lObjPrzesylkaEmail = New CPrzesylkaEmail
                                                lObjPrzesylkaEmail.Folder = lObjFolderPrzesylekEmail

                                                lObjPrzesylkaEmail.AddAdresat(lObjPozSl, CAdresatPrzesylkiEmail.eTyp.Do)
                                                lObjPrzesylkaEmail.Temat = lObjWezwPotw.Tytul
                                                lObjPrzesylkaEmail.Tresc = lStrBody
                                                ' The user's signature is appended after a blank
                                                ' line when automatic signatures are turned on.
                                                If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then lObjPrzesylkaEmail.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka

                                                Select Case lObjWezwPotw.Typ
                                                    Case CTekst.eTypTekstu.WezwanieDoZaplaty
                                                        lObjPrzesylkaEmail.AddZalacznik("WezwanieDoZaplaty.pdf", lStrmReport)
                                                    Case CTekst.eTypTekstu.PotwierdzenieSalda
                                                        lObjPrzesylkaEmail.AddZalacznik("PotwierdzenieSalda.pdf", lStrmReport)
                                                End Select

                                                If Not IsNothing(lStrmReport) Then lStrmReport.Dispose()

                                                ' Each message is saved in its own transaction. A
                                                ' failed save rolls back only that message and
                                                ' records an error, and lIntCountSent counts only
                                                ' committed messages.
                                                lObjPrzesylkaEmail.BeginTrans()
                                                lObjRet = lObjPrzesylkaEmail.Save
                                                If lObjRet.BResult Then
                                                    lObjPrzesylkaEmail.CommitTrans()
                                                    lIntCountSent += 1
                                                Else
                                                    lObjPrzesylkaEmail.RollbackTrans()
                                                    lObjRet2.AddInfoItemBlad(lObjPozSl.ToText & " - " & lObjRet(0))
                                                End If

                                            Else
                                                ' An export failure is recorded with the position's
                                                ' text and the first message.
                                                lObjRet2.AddInfoItemBlad(lObjPozSl.ToText & " - " & lObjRet(0))
                                            End If
                                        Else
                                            lObjRet2.AddInfoItemBlad("Błąd raportu: " & lObjPozSl.ToText & " - " & lObjRet(0))
                                        End If
                                    Else
                                        If lObjPozSl.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjPozSl.Email) = "" Then
                                            lObjRet2.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, lObjPozSl.Nazwa & ". Brak adresu e-mail."), Nothing, Nothing, Nothing)
                                        End If
                                    End If

                                    ' Cancel is checked after each recipient is fully handled.
                                    If fProgress.CancelPresed Then Exit For

                                Next
                                If Not IsNothing(fProgress) Then fProgress.Close()
                                fProgress = Nothing
                                Cursor.Current = Cursors.Default
                                ' The summary shows how many messages were saved. The collected
                                ' errors and notes follow in a separate list.
                                MsgBox("Utworzono " & lIntCountSent & " przesyłek e-mail!", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                                If lObjRet2.InfoItems.Count > 0 Then
                                    Dim lObjForm As New frmInfoList
                                    lObjForm.Item = lObjRet2.InfoItems
                                    lObjForm.Show()
                                    lObjForm.PVSetFocus("")
                                End If
                            End If
                        Else
                            lObjRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                        End If

                End Select
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Closing the dialog without OK only releases the field, so the next click can
                ' open a new one.
                fWezwPotw = Nothing
        End Select
    End Sub

    Private Sub fPrintRozrCzZestBank_PVFormEvent(sender As Form, e As CFormEvent) Handles fPrintRozrCzZestBank.PVFormEvent
        ' On OK the dialog's settings feed CReportRozrCzZestBank. When the filter has accounts
        ' they replace the dialog's Konta; otherwise the dialog's value is kept.
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjPrintRoznicaCzynszow As CPrintRozrCzZestBank = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fPrintRozrCzZestBank.Close()
                lObjPrintRoznicaCzynszow = e.Item
                If lObjFiltr.Konta.Count > 0 Then lObjPrintRoznicaCzynszow.Konta = lObjFiltr.Konta
                lObjReport = New CReportRozrCzZestBank(lObjPrintRoznicaCzynszow)

                Dim lObjForm As New frmBaseReport
                lObjForm.Show()
                lObjForm.SetReport(lObjReport)

        End Select
        ' The field is cleared after any event, including CLOSE, so the next ZESTBANK click starts
        ' fresh.
        fPrintRozrCzZestBank = Nothing
    End Sub

    ''' <summary>
    ''' Recomputes and stores interest to lDataNaDzien for the open settlements of the filtered
    ''' accounts, then refreshes the grid. An exception inside an update is reported, and the user
    ''' chooses whether the loop moves on.
    ''' </summary>
    Private Function ObliczOdsetki(ByVal lDataNaDzien As Date) As CRet
        Dim comm As New CSqlCommand
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = CType(Me.Filtr, CFiltrRozrachunkiKsSlAll)
        Dim lDtTable As DataTable
        Dim lDrRows As DataRow
        Dim lobjSqlCommand As System.Data.SqlClient.SqlCommand = Nothing
        Dim lobjRet As New CRet
        Dim lObjKonto As CKonto = Nothing
        Dim lStrWhere As String = ""
        Dim lIntOnePercent As Integer
        Dim lintCount As Integer = 0
        Dim lIntCountAll As Integer = 0
        Dim lStrNazwaElementu As String


        Dim lObjRodzajOdsetek As CRodzajOdsetek = Nothing
        Dim lDecKwotaOdsetek, lDecSaldo As Decimal
        Dim lIntId As Integer = 0
        Dim lDateTerminPlatnosci As Date

        ' Before recalculating, stored interest is zeroed on every Ma-type row and every settled
        ' row in the whole table. The account filter does not apply to these two statements.
        ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0 WHERE KwotaOdsetek <> 0 AND Typ = " & CApp.eTypRozrachunku.Ma)
        ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0 WHERE KwotaOdsetek <> 0 AND Rozliczony = " & CApp.YesNo.Yes)

        ' Selects Wn settlements that have an interest kind. Kwota is the absolute difference
        ' between the entry's KwotaWn and KwotaMa, and KwotaZaplaty sums the items that reference
        ' the settlement as IdRozrachunkuWn. Example: Wn 300 and Ma 0 with payments of 100 and 50
        ' give Kwota 300 and KwotaZaplaty 150.
        comm.Command = "SELECT tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS Kwota, SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) AS KwotaZaplaty, tbRozrachunkiKs.TerminPlatnosci, tbRozrachunkiKs.IdRodzajuOdsetek, tbRozrachunkiKs.Rozliczony"
        comm.From = "FROM tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id LEFT OUTER JOIN tbPozycjeRozrachunkowKs ON tbRozrachunkiKs.Id = tbPozycjeRozrachunkowKs.IdRozrachunkuWn"
        comm.GroupBy = "GROUP BY tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa), tbRozrachunkiKs.TerminPlatnosci, tbRozrachunkiKs.IdRodzajuOdsetek, tbRozrachunkiKs.Rozliczony"
        ' HAVING keeps settlements that are paid less than their amount, and fully paid ones not
        ' yet marked Rozliczony. The second group reaches the loop with a balance of zero.
        comm.Having = "HAVING (SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) < ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) OR ((SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) = ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) AND tbRozrachunkiKs.Rozliczony = " & CApp.YesNo.No & ")"

        comm.WhereItems.Add("(tbRozrachunkiKs.Typ = " & CApp.eTypRozrachunku.Wn & ")")
        comm.WhereItems.Add("(NOT (tbRozrachunkiKs.IdRodzajuOdsetek IS NULL))")

        If lObjFiltr.Konta.Count > 0 Then
            For Each lObjKonto In lObjFiltr.Konta
                ' Each filter account becomes a prefix match of its own length, joined with OR,
                ' and quotes are doubled. Example: filter account "201" gives
                ' LEFT(tbZapisy.NrKontaValue,3) = '201', which also matches "201-00012".
                lStrWhere = lStrWhere & IIf(lStrWhere = "", "", " OR ") & "LEFT(tbZapisy.NrKontaValue," & Len(lObjKonto.NrKontaValue) & ") = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "'"
            Next
            comm.WhereItems.Add("(" & lStrWhere & ")")
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim lProgress As New frmProgress
        lProgress.ItemProgress = New CProgress(0, "Obliczanie ...", "Postęp")
        lProgress.AllowCancel = False
        lProgress.Show()

        lDtTable = ObjApp.Db.GetDataTable(comm)
        ' lIntOnePercent holds the total row count and serves as the progress denominator. With
        ' zero rows the loop body never runs, so no division by zero occurs.
        lIntOnePercent = lDtTable.Rows.Count
        ' The interest kinds are reloaded before the ItemById lookups in the loop.
        ObjApp.RodzajeOdsetek.FillCollection(True)


        For Each lDrRows In lDtTable.Rows
            lintCount += 1
            lProgress.ItemProgress = New CProgress(CInt(((lintCount) / lIntOnePercent) * 100), "Obliczanie ... (" & lintCount & " z " & lIntOnePercent & ")", "Postęp")
            lIntId = CInt(lDrRows("Id"))
            ' The balance is the amount minus the payments. Because of HAVING it is either
            ' positive or zero.
            lDecSaldo = CDec(lDrRows("Kwota") - lDrRows("KwotaZaplaty"))
            lDateTerminPlatnosci = lDrRows("TerminPlatnosci")

            lObjRodzajOdsetek = Nothing
            lObjRodzajOdsetek = CType(ObjApp.RodzajeOdsetek.ItemById(CInt(lDrRows("IdRodzajuOdsetek"))), CRodzajOdsetek)
            ' Interest is calculated only when the interest kind is found and the balance is
            ' positive. It runs from the payment due date to the chosen date on the remaining
            ' balance.
            If Not IsNothing(lObjRodzajOdsetek) And lDecSaldo > 0 Then
                lDecKwotaOdsetek = lObjRodzajOdsetek.GetKwotaOdsetek(lDateTerminPlatnosci, lDataNaDzien, lDecSaldo)

                Try
                    lobjSqlCommand = ObjApp.Db.CreateCommand
                    ' The amount and date go in as parameters, while the integer Id is
                    ' concatenated into the command text.
                    lobjSqlCommand.CommandText = "UPDATE tbRozrachunkiKs SET KwotaOdsetek = @KwotaOdsetek, DataOdsetek = @DataOdsetek WHERE Id = " & lIntId
                    lobjSqlCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KwotaOdsetek", lDecKwotaOdsetek))
                    lobjSqlCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOdsetek", lDataNaDzien.Date))
                    lobjRet = ObjApp.Db.ExecuteNonQuerySqlCommand(lobjSqlCommand)
                    ' On failure the user chooses: No ends the loop with a failed result, Yes
                    ' carries on. The function returns whatever result the last step left.
                    If Not lobjRet.BResult Then
                        If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek") = MsgBoxResult.No Then
                            lobjRet = New CRet(False, lobjRet(0))
                            Exit For
                        End If
                    End If
                Catch e1 As Exception
                    lobjRet = New CRet(False, e1.Message)
                    If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?" & vbCrLf & e1.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek") = MsgBoxResult.No Then
                        Exit For
                    End If

                Finally
                    ' The command is disposed in Finally, so each row's command is released
                    ' whether or not the update succeeded.
                    lobjSqlCommand.Dispose()
                    lobjSqlCommand = Nothing
                End Try
            ElseIf lDecSaldo = 0 And lDrRows("Rozliczony") = CApp.YesNo.No Then
                Try
                    lobjSqlCommand = ObjApp.Db.CreateCommand
                    lobjSqlCommand.CommandText = "UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0, Rozliczony = " & CApp.YesNo.Yes & " WHERE Id = " & lIntId
                    lobjRet = ObjApp.Db.ExecuteNonQuerySqlCommand(lobjSqlCommand)
                    If Not lobjRet.BResult Then
                        If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek (RPN)") = MsgBoxResult.No Then
                            lobjRet = New CRet(False, lobjRet(0))
                            Exit For
                        End If
                    End If
                Catch e1 As Exception
                    lobjRet = New CRet(False, e1.Message)
                    If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?" & vbCrLf & e1.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek (RPN)") = MsgBoxResult.No Then
                        Exit For
                    End If

                Finally
                    lobjSqlCommand.Dispose()
                    lobjSqlCommand = Nothing
                End Try
            End If
        Next
        If Not IsNothing(lProgress) Then lProgress.Close()
        lProgress = Nothing
        ' The grid is refilled after the loop, including when the user stopped it early, so the
        ' list reflects the updates already made.
        FillDataGrid()
        Cursor.Current = Cursors.Default
        lDrRows = Nothing
        lDtTable = Nothing
        Return lobjRet
    End Function

    Private Sub fData_PVFormEvent(sender As Form, e As CFormEvent) Handles fData.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' On OK the dialog is closed and cleared, then interest is calculated for the date
                ' part of the chosen value. CLOSE only clears the field.
                fData.Close()
                fData = Nothing
                Dim lDateTime As CDateTime = e.Item
                Dim lRet As CRet = ObliczOdsetki(lDateTime.Value.Date)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fData = Nothing

        End Select
    End Sub
End Class
