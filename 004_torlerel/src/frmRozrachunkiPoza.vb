' Lists off-ledger accounts with their principal balance, interest and net balance up to a
' year-month, and lets the user print lists, reminders and balance confirmations, open one
' account's settlements, compute interest to a chosen date, or settle payments automatically. The
' base grid form runs the query from PVSqlCommand, builds columns from PVFillDataGridColumns and
' sends menu tags to PVButtonClick. Dialogs for the date and the letter text are kept in
' WithEvents fields; their OK events carry the work on: the date dialog calls ObliczOdsetki, which
' zeroes and recomputes interest and then refills the grid, and the letter dialog opens a report.
Imports System.Data.SqlClient

Public NotInheritable Class frmRozrachunkiPoza
    Inherits frmBaseDataGrid
    '----------------------------------------------------------------------------------------------------------------------------------
    '
    '       Procedury, funkcje systemowe i zmienne
    '
    '----------------------------------------------------------------------------------------------------------------------------------
    Dim WithEvents fWezwPotw As frmWezwPotw
    ''' <summary>
    ''' Date dialog for interest calculation; it is set by the OBLICZODSETKI menu item and cleared
    ''' in fData_PVFormEvent on OK or close.
    ''' </summary>
    Dim WithEvents fData As frmChangeDate
    ''' <summary>
    ''' Progress window for automatic settlement; it is a field so the loop in PVButtonClick can
    ''' read CancelPresed between accounts.
    ''' </summary>
    Dim WithEvents fProgress As frmProgress
    '-----------------------------------------------------------------------------------------
    '       PVGetSecurityRole - Pobranie roli użytkownika
    '-----------------------------------------------------------------------------------------
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' The form's permissions come from the RozrachunkiPoza role value, read through the
        ' application database.
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.RozrachunkiPoza)
    End Function
    '-----------------------------------------------------------------------------------------
    '       PVSqlCommand - Określenie zapytania SQL na podstawie którego generowana jest tabela
    '-----------------------------------------------------------------------------------------
    Protected Overrides ReadOnly Property PVSqlCommand As CSqlCommand
        Get
            Dim lObjSqlCmd As CSqlCommand = New CSqlCommand
            Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr
            Dim lStrFrom As String = ""

            ' Kwota is the principal sum up to the chosen month, KwotaOdsetek adds three interest
            ' sources, and Saldo subtracts all three from Kwota. Example: Kwota 1000 with interest
            ' 20, 30 and 10 from ROZRACH, ODS and ODSNOTYR gives KwotaOdsetek 60 and Saldo 940.
            ' ISNULL turns a missing subquery row into 0, so an account with no entries shows
            ' zeros instead of NULL.
            lObjSqlCmd.Command = "SELECT     V_KONTA_POZA_ALL.Id AS IdKonta, V_KONTA_POZA_ALL.IdPozycjiSlownika, V_KONTA_POZA_ALL.NrKontaValue, V_KONTA_POZA_ALL.NrKonta," & _
                                         " V_KONTA_POZA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, ISNULL(ROZRACH.Kwota, 0) AS Kwota," & _
                                         " ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek," & _
                                         " ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) - ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo"
            ' LEFT OUTER JOINs keep every account from V_KONTA_POZA_ALL, including accounts with
            ' no settlements or interest.
            lStrFrom = lStrFrom & " FROM V_KONTA_POZA_ALL LEFT OUTER JOIN "
            lStrFrom = lStrFrom & "        (SELECT V_KONTA_POZA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkowePoza.Kwota) AS KwotaOdsetek "
            ' ODSNOTYR sums interest documents that are linked to neither a settlement item nor a
            ' document. The IdPozycjiSlownika condition treats two NULLs as a match, because a
            ' plain equality would drop accounts that have no dictionary item.
            lStrFrom = lStrFrom & "         FROM tbDokumentyOdsetkowePoza INNER JOIN V_KONTA_POZA_ALL ON tbDokumentyOdsetkowePoza.IdKonta = V_KONTA_POZA_ALL.Id AND (tbDokumentyOdsetkowePoza.IdPozycjiSlownika = V_KONTA_POZA_ALL.IdPozycjiSlownika OR tbDokumentyOdsetkowePoza.IdPozycjiSlownika IS NULL AND V_KONTA_POZA_ALL.IdPozycjiSlownika IS NULL) INNER JOIN tbOkresy ON tbDokumentyOdsetkowePoza.IdOkresu = tbOkresy.Id"
            ' All three subqueries cut off at the same @RokMiesiacDo; no value is assigned to it
            ' in this property.
            lStrFrom = lStrFrom & "         WHERE      (tbDokumentyOdsetkowePoza.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkowePoza.IdDokumentu IS NULL) AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) "
            ' Each subquery is grouped by NrKontaValue, so it yields at most one row per account
            ' number and the outer join does not multiply account rows.
            lStrFrom = lStrFrom & "         GROUP BY V_KONTA_POZA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_POZA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"
            lStrFrom = lStrFrom & "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_POZA_ODSETKI WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ODS ON V_KONTA_POZA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"
            lStrFrom = lStrFrom & "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_POZA WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH ON V_KONTA_POZA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"
            ' tbPozycjeSlownikow supplies the Ulica and Poczta columns for the address.
            lStrFrom = lStrFrom & " tbPozycjeSlownikow ON V_KONTA_POZA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKontaPozaksiegowe ON V_KONTA_POZA_ALL.Id = tbKontaPozaksiegowe.Id"

            ' The FROM text is kept apart from the SELECT list in the command object.
            lObjSqlCmd.From = lStrFrom
            ' GroupBy is left empty because every aggregation happens inside the joined
            ' subqueries.
            lObjSqlCmd.GroupBy = ""
            Return lObjSqlCmd
        End Get
    End Property
    '-----------------------------------------------------------------------------------------
    '       PVFillDataGridColumns - Uzupełnienie komórek tabeli
    '-----------------------------------------------------------------------------------------
    Protected Overrides Sub PVFillDataGridColumns(lObjColumns As CFormDataGridColumns)
        ' Column names must match the aliases in PVSqlCommand; the Kwota column shows the
        ' principal balance and Saldo shows the net balance.
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 70, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKonta", "Nazwa konta", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Ulica", "Adres", 100, HorizontalAlignment.Left, "", True))
        ' The money format shows two decimals with space-separated thousand groups.
        lObjColumns.Add(New CFormDataGridColumn("Kwota", "Saldo nal. gł.", 90, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaOdsetek", "Odsetki", 80, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Saldo", "Saldo", 90, HorizontalAlignment.Right, "### ### ##0.00", True))

        DtGrid.FullRowSelect = True
        ' This grid setting can be reversed in PVKlawisze when no filter is set.
        DtGrid.IsEditable = True
    End Sub
    '-----------------------------------------------------------------------------------------
    '       PVSetToolStripMenus - pozycje menu 
    '-----------------------------------------------------------------------------------------
    Protected Overrides Sub PVSetToolStripMenus()
        ' Base items are added first; these entries go into the Print and Ext drop-downs, and
        ' their tags are the strings PVButtonClick switches on. An item text of "-" adds a
        ' separator.
        MyBase.PVSetToolStripMenus()

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista", "PRINTLISTA", "PRINTLISTA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Wezwanie do zapłaty", "PRINTWEZW", "PRINTWEZW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Potwierdzenie salda", "PRINTPOTW", "PRINTPOTW", Nothing)

        PVAddToolStripDropDownItem(BaseToolStripExt, "Oblicz odsetki na dzień ...", "OBLICZODSETKI", "OBLICZODSETKI", CApp.GetResIcon("Procent"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Rozlicz rozrachunki automatycznie", "ROZLICZAUTO", "ROZLICZAUTO", CApp.GetResIcon("Ksieguj16"))
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------
    '
    '       INTERFEJS UŻYTKOWNIKA
    '
    '----------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------
    '       PVOnBaseMnuStripOpening - Przygotowanie menu
    '-------------------------------------------------------------------------
    Protected Overrides Sub PVOnBaseMnuStripOpening(lObjMenuStrip As ContextMenuStrip)
        ' Runs the base enabling first, then narrows the print and interest items to the current
        ' state.
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr
        ' Each print item needs a selected row, meaning CurrentRowIndex is at least 0.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTA", DtGrid.CurrentRowIndex >= 0)
        ' A payment reminder is offered only when the filter's Saldo is set to Niedoplata
        ' (underpayment).
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTWEZW", DtGrid.CurrentRowIndex >= 0 And lObjFiltr.Saldo = CFiltrRozrachunkiPoza.eTypSalda.Niedoplata)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPOTW", DtGrid.CurrentRowIndex >= 0)
        ' Interest calculation needs lObjFiltr.Is to be true and a selected row; VB And evaluates
        ' both sides.
        PVSetEnabledToolStripItem(BaseToolStripExt, "OBLICZODSETKI", lObjFiltr.Is And DtGrid.CurrentRowIndex >= 0)
    End Sub
    '-------------------------------------------------------------------------
    '       PVKlawisze - nastawienie klawiszy
    '-------------------------------------------------------------------------
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr

        MyBase.PVKlawisze()

        ' When a filter exists the form itself is not editable. Without one the form is editable
        ' but its grid is not.
        If Not IsNothing(lObjFiltr) Then
            IsEditable = False
        Else
            IsEditable = True
            DtGrid.IsEditable = False
        End If

        ' Add and Delete are hidden, matching PVGetFormDbItem and PVGetDbItem, which return
        ' Nothing.
        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)
    End Sub
    '-----------------------------------------------------------------------------------------
    '       frmRozrachunkiPoza_PVBaseDataGridFormEvent - Odebranie komunikatów z obiektu predków
    '-----------------------------------------------------------------------------------------
    Private Sub frmRozrachunkiPoza_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                ' The new filter arrives in e.Item rather than through the Filtr property.
                lObjFiltr = e.Item
                If Not IsNothing(lObjFiltr) Then
                    ' The caption names the filtered account only when FiltrKonto.Is is true;
                    ' otherwise the caption is left unchanged.
                    If lObjFiltr.FiltrKonto.Is Then Text = "Rozrachunki" & " - (" & lObjFiltr.FiltrKonto.Konto.ToText & ")"
                End If
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub
    '-----------------------------------------------------------------------------------------
    '   PVGetFormDbItem - Utworzenie formy obiektu
    '-----------------------------------------------------------------------------------------
    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        ' No edit form exists for a single row of this list.
        PVGetFormDbItem = Nothing
    End Function
    '-----------------------------------------------------------------------------------------
    '   PVGetFormFiltr - Utworzenie formy filtra
    '-----------------------------------------------------------------------------------------
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        ' The filter dialog is frmFiltrRozrachunkiPoza, which produces the CFiltrRozrachunkiPoza
        ' read as Filtr throughout this class.
        PVGetFormFiltr = New frmFiltrRozrachunkiPoza
    End Function
    '--------------------------------------------------------------------------------------------
    '   PVGetDbItem - Funkacja wirtualna zwracająca właściwy obiekt danych
    '----------------------------------------------------------------------------------------------
    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = Nothing
    End Function
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr
        Dim lObjRozrachunek As CBaseRozrachunekKonta
        Dim lObjKonto As CKontoPozaksiegowe
        Dim lObjRet As CRet
        Dim lStrFiltr As String = ""
        Dim lObjReport As CBaseReport
        Dim lFrmRozrachunkiKonta As frmRozrachunkiKonta
        Dim i As Integer

        Select Case lStrButtonTag
            Case "OK"
                ' OK is passed to the base class as CLOSE.
                MyBase.PVButtonClick("CLOSE")
            Case "OPEN"
                If DtGrid.CurrentRowIndex >= 0 Then
                    If Not IsNothing(BaseDataView.Item(DtGrid.CurrentRowIndex)) Then
                        ' The account is looked up by the row's NrKontaValue; an Id above 0 means
                        ' it was found, and otherwise nothing opens.
                        lObjKonto = New CKontoPozaksiegowe("", BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKontaValue"))
                        If lObjKonto.Id > 0 Then
                            ' The settlement view covers the filter's Okres and opens without
                            ' blocking, so several account windows can be open at once.
                            lObjRozrachunek = New CRozrachunekKontaPoza(ObjApp.Db, lObjKonto, lObjFiltr.Okres)
                            lFrmRozrachunkiKonta = New frmRozrachunkiKonta
                            lFrmRozrachunkiKonta.Item = lObjRozrachunek
                            lFrmRozrachunkiKonta.Show()
                            lFrmRozrachunkiKonta.PVSetFocus("DEFAULT")
                        End If
                    End If
                End If
            Case "OBLICZODSETKI"
                ' The proposed interest date is the current user's system date, with the time
                ' removed.
                Dim lObjDataOdsetek As CDateTime = New CDateTime(ObjApp.CurrentUser.Config.DataSystemowa.Date)
                ' The dialog is shown without blocking; the calculation starts only when
                ' fData_PVFormEvent receives OK.
                fData = New frmChangeDate
                fData.Item = lObjDataOdsetek
                fData.Text = "Data odsetek"
                fData.Show()
                fData.PVSetFocus("DEFAULT")
            Case "ROZLICZAUTO"
                ' DefaultButton2 makes No the default answer, so pressing Enter does not start
                ' settlement.
                If MsgBox("Zarachować automatycznie zapłaty na najstarsze zaległości?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo _
                          + MsgBoxStyle.Question, "Automatyczne rozliczanie") = MsgBoxResult.Yes Then
                    lObjRet = New CRet
                    ' lObjRetBlad holds the first failed account result; later failures do not
                    ' replace it.
                    Dim lObjRetBlad As CRet = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    ' The progress window allows cancelling, which the loop checks once per
                    ' account.
                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(0, "Rozliczanie ...", "Postęp")
                    fProgress.AllowCancel = True
                    fProgress.Show()
                    ' Every row of BaseDataView is processed, which is the whole filtered list and
                    ' not only the selected row.
                    For i = 0 To BaseDataView.Count - 1
                        If Not IsNothing(BaseDataView.Item(i)) Then
                            lObjKonto = New CKontoPozaksiegowe("", BaseDataView.Item(i)("NrKontaValue"))
                            ' The percentage uses i + 1 with floating division: with 4 rows, i = 0
                            ' gives 25 and i = 3 gives 100.
                            fProgress.ItemProgress = New CProgress(CInt((i + 1) / BaseDataView.Count * 100), "Rozliczanie ... (" & CStr(i) & " z " & CStr(BaseDataView.Count) & ")", "Postęp")
                            ' Cancel is checked before the current account is settled. Accounts
                            ' already settled stay settled, and the remaining accounts are left
                            ' untouched.
                            If fProgress.CancelPresed Then
                                Exit For
                            End If
                            If lObjKonto.Id > 0 Then
                                ' Each account is settled for the filter's Okres by
                                ' CRozrachunekKontaPoza.RozliczAuto.
                                lObjRozrachunek = New CRozrachunekKontaPoza(ObjApp.Db, lObjKonto, lObjFiltr.Okres)
                                lObjRet = lObjRozrachunek.RozliczAuto()
                                ' Without a failure, lObjRet ends as the result of the last
                                ' account processed.
                                If Not lObjRet.BResult And IsNothing(lObjRetBlad) Then lObjRetBlad = lObjRet
                            End If
                        End If
                    Next i
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    ' The field is cleared after closing so later checks see no progress window.
                    If Not IsNothing(fProgress) Then fProgress.Close()
                    fProgress = Nothing

                    ' The first failing account's result is shown even when later accounts succeed.
                    If Not IsNothing(lObjRetBlad) Then lObjRet = lObjRetBlad
                    If Not lObjRet.BResult Then lObjRet.MessageBox("Automatyczne rozliczanie rozrachunków", MsgBoxStyle.Information)

                    ' The grid is refilled whether or not an error was reported, so balances
                    ' reflect what was settled.
                    FillDataGrid()
                End If
            Case "PRINTLISTA"
                ' The list report is built from the current filter with an empty selection
                ' formula.
                lObjReport = New CReportRozrachunkiPoza(Filtr)
                lObjReport.SelectionFormula = ""
                Dim lFrmReport As New frmBaseReport
                lFrmReport.Show()
                ' The report is attached after the viewer form is shown.
                lFrmReport.SetReport(lObjReport)
            Case "PRINTWEZW"
                ' Reminders and confirmations share fWezwPotw, so while either dialog is open both
                ' menu items do nothing.
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty)
                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                    ' The account-card checkbox is hidden for this list.
                    fWezwPotw.ChkKartotekaKonta.Visible = False
                End If
            Case "PRINTPOTW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda)
                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                    fWezwPotw.ChkKartotekaKonta.Visible = False
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub
    '-----------------------------------------------------
    '       fWezwPotw_PVFormEvent
    '-----------------------------------------------------
    Private Sub fWezwPotw_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWezwPotw.PVFormEvent
        Dim lFrmReport As frmBaseReport
        Dim lObjReport As CBaseReport

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The dialog is closed and the field cleared before the report is built, which
                ' allows a new reminder or confirmation to be opened.
                fWezwPotw.Close()
                fWezwPotw = Nothing
                Dim lItem As CWezwPotw = e.Item
                ' The report combines the current list filter with the text options returned in
                ' e.Item.
                lObjReport = New CReportRozrachunkiPozaWezwPotw(Filtr, lItem)
                lObjReport.SelectionFormula = ""
                lFrmReport = New frmBaseReport()
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Closing without OK only clears the field, so no report is produced.
                fWezwPotw = Nothing
        End Select
    End Sub
    '-----------------------------------------------------
    '       ObliczOdsetki
    '-----------------------------------------------------
    Private Function ObliczOdsetki(lDataNaDzien As Date) As CRet
        ' Work proceeds in order: interest is zeroed on all Ma-type settlements with no account
        ' filter, open Wn-type settlements are read, interest is recomputed for each and written
        ' back, and the grid is refilled.
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjFiltr As CFiltrRozrachunkiPoza = Filtr
        Dim lObjFiltrKonto As CFiltrKontoPoza
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lCmdUpdOdsetki As SqlCommand = Nothing
        Dim lObjRet As New CRet
        Dim lFrmProgress As frmProgress
        Dim lIleItems As Integer = 0
        Dim lIleRecords As Integer = 0
        Dim lObjRodzOdsetki As CRodzajOdsetek
        Dim lKwotaOdsetek As Decimal = 0
        Dim lKwotaRozrachunku As Decimal = 0
        Dim lTerminPlatnosci As Date
        Dim lIdRozrachunku As Integer = 0

        '----------------------------------------------------------
        '       WYZEROWANIE ODSETEK
        '----------------------------------------------------------
        ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbRozrachunkiPoza SET KwotaOdsetek = 0 WHERE KwotaOdsetek <> 0 AND Typ = " & CStr(CApp.eTypRozrachunku.Ma))

        '----------------------------------------------------------
        '       TWORZENIE ZAPYTANIA
        '----------------------------------------------------------
        lObjSqlCmd.Command = "SELECT tbRozrachunkiPoza.Id, tbRozrachunkiPoza.Typ, ABS(tbZapisyPozaksiegowe.Kwota) AS Kwota, " & _
                             "SUM(ISNULL(tbPozycjeRozrachunkowPoza.Kwota, 0)) AS KwotaZaplaty, tbRozrachunkiPoza.TerminPlatnosci, " & _
                             "tbRozrachunkiPoza.IdRodzajuOdsetek"
        ' Payments are matched through IdRozrachunkuWn; the LEFT JOIN with ISNULL gives
        ' KwotaZaplaty 0 for a settlement that has no payments.
        lObjSqlCmd.From = "FROM tbRozrachunkiPoza INNER JOIN " & _
                             "tbZapisyPozaksiegowe ON tbRozrachunkiPoza.IdZapisu = tbZapisyPozaksiegowe.Id LEFT OUTER JOIN " & _
                             "tbPozycjeRozrachunkowPoza ON tbRozrachunkiPoza.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuWn"
        ' Each non-aggregated column must be repeated in GROUP BY, including the ABS expression.
        lObjSqlCmd.GroupBy = "GROUP BY tbRozrachunkiPoza.Id, tbRozrachunkiPoza.Typ, ABS(tbZapisyPozaksiegowe.Kwota), tbRozrachunkiPoza.TerminPlatnosci, " & _
                             "tbRozrachunkiPoza.IdRodzajuOdsetek"
        ' Only partly paid or unpaid settlements remain. Example: Kwota 500 with payments 200 is
        ' kept, but payments of 500 drop the row.
        lObjSqlCmd.Having = "HAVING (SUM(ISNULL(tbPozycjeRozrachunkowPoza.Kwota, 0)) < ABS(tbZapisyPozaksiegowe.Kwota))"
        ' Only Wn-type settlements that have an interest kind assigned are recomputed.
        lObjSqlCmd.WhereItems.Add("(tbRozrachunkiPoza.Typ = " & CStr(CApp.eTypRozrachunku.Wn) & ")")
        lObjSqlCmd.WhereItems.Add("(NOT (tbRozrachunkiPoza.IdRodzajuOdsetek IS NULL))")

        '----------------------------------------------------------
        '       UWZGLĘDNIENIE FILTRA
        '----------------------------------------------------------
        lObjFiltrKonto = New CFiltrKontoPoza(lObjFiltr.FiltrKonto.Konto, "tbZapisyPozaksiegowe.IdKonta", "tbZapisyPozaksiegowe.IdPozycjiSlownika", "tbZapisyPozaksiegowe.NrKontaValue")
        ' The account conditions are added to the command's WHERE items.
        lObjFiltrKonto.UpdateSqlCommand(lObjSqlCmd)


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lFrmProgress = New frmProgress
        lFrmProgress.ItemProgress = New CProgress(0, "Obliczanie ...", "Postęp")
        ' Cancelling is not offered here, so the loop runs until the rows end or the user answers
        ' No to an error.
        lFrmProgress.AllowCancel = False
        lFrmProgress.Show()

        '------------------------------------------------------------------
        '       POBRANIE ROZRACHUNKI
        '------------------------------------------------------------------
        lObjDataTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        ' The row count is the divisor for the progress percentage; with zero rows the loop does
        ' not run, so no division by zero occurs.
        lIleRecords = lObjDataTable.Rows.Count
        '------------------------------------------------------------------
        '       AKTUALIZACJA ODSETEK ROZRACHUNKÓW
        '------------------------------------------------------------------
        ObjApp.RodzajeOdsetek.FillCollection(True)
        For Each lObjDataRow In lObjDataTable.Rows
            lIleItems = lIleItems + 1
            lFrmProgress.ItemProgress = New CProgress(CInt(lIleItems / lIleRecords * 100), "Obliczanie ... (" & CStr(lIleItems) & " z " & CStr(lIleRecords) & ")", "Postęp")
            lIdRozrachunku = lObjDataRow("Id")
            ' Example: Kwota 500 minus KwotaZaplaty 200 leaves 300, the amount interest is charged
            ' on.
            lKwotaRozrachunku = lObjDataRow("Kwota") - lObjDataRow("KwotaZaplaty")
            lTerminPlatnosci = lObjDataRow("TerminPlatnosci")
            lObjRodzOdsetki = Nothing
            lObjRodzOdsetki = ObjApp.RodzajeOdsetek.ItemById(lObjDataRow("IdRodzajuOdsetek"))
            ' A row is skipped when its interest kind is not in the collection or nothing remains
            ' owing; skipped rows keep the zeroed or earlier value.
            If Not IsNothing(lObjRodzOdsetki) And lKwotaRozrachunku > 0 Then
                ' Interest runs from the due date to the chosen date on the remaining amount; the
                ' rate rules live in CRodzajOdsetek.
                lKwotaOdsetek = lObjRodzOdsetki.GetKwotaOdsetek(lTerminPlatnosci, lDataNaDzien, lKwotaRozrachunku)
                '------------------------------------------------------------------
                '       AKTUALIZACJA ZAPISU
                '------------------------------------------------------------------
                Try
                    lCmdUpdOdsetki = ObjApp.Db.CreateCommand
                    ' A new command is made for each row, with amount and date passed as
                    ' parameters and the integer Id written into the text.
                    lCmdUpdOdsetki.CommandText = "UPDATE tbRozrachunkiPoza SET KwotaOdsetek = @KwotaOdsetek, DataOdsetek = @DataOdsetek WHERE Id = " & CStr(lIdRozrachunku)
                    lCmdUpdOdsetki.Parameters.Add(New SqlParameter("@KwotaOdsetek", lKwotaOdsetek))
                    lCmdUpdOdsetki.Parameters.Add(New SqlParameter("@DataOdsetek", lDataNaDzien.Date))
                    ' The stored DataOdsetek is the chosen date with no time part.
                    lObjRet = ObjApp.Db.ExecuteNonQuerySqlCommand(lCmdUpdOdsetki)
                    ' On failure the user chooses whether to go on. No stops the loop with a false
                    ' result carrying the first message; Yes continues, and a later successful
                    ' update replaces lObjRet.
                    If Not lObjRet.BResult Then
                        If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Obliczanie odsetek") = MsgBoxResult.No Then
                            lObjRet = New CRet(False, lObjRet(0))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    ' An exception is turned into a false result with its message and leads to the
                    ' same continue-or-stop question.
                    lObjRet = New CRet(False, ex.Message)
                    If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?" & vbCrLf & ex.Message, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Obliczanie odsetek") = MsgBoxResult.No Then
                        Exit For
                    End If
                Finally
                    ' The command is disposed after every row, whether or not an update failed.
                    If Not lCmdUpdOdsetki Is Nothing Then lCmdUpdOdsetki.Dispose()
                    lCmdUpdOdsetki = Nothing
                End Try
            End If
        Next
        If Not IsNothing(lFrmProgress) Then lFrmProgress.Close()
        lFrmProgress = Nothing
        ' The grid is refilled so the interest and balance columns show the new values.
        FillDataGrid()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        lObjDataRow = Nothing
        lObjDataTable = Nothing
        ' Errors have already been shown inside the loop; the returned result carries the last
        ' outcome.
        ObliczOdsetki = lObjRet
    End Function
    '-----------------------------------------------------
    '       fData_PVFormEvent
    '-----------------------------------------------------
    Private Sub fData_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fData.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The dialog is closed before the calculation runs, so its progress window is not
                ' hidden behind the dialog.
                fData.Close()
                fData = Nothing
                Dim lItem As CDateTime = e.Item
                ' Only the date part of the chosen value is passed to the calculation.
                ObliczOdsetki(lItem.Value.Date)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fData = Nothing
        End Select
    End Sub

End Class
