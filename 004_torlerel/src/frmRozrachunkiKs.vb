''' <summary>
''' Shows a grid of account balances, one row per account from V_KONTA_ALL, and runs settlement,
''' interest, printing, SMS and e-mail jobs on those accounts. The base grid form drives it through
''' the PV overrides: PVSqlCommand supplies the query, PVFillDataGridColumns the columns,
''' PVSetToolStripMenus and PVOnBaseMnuStripOpening the menu items, and PVButtonClick reacts to
''' their tags. Most tags only open a child dialog kept in a WithEvents field. The real work runs in
''' that dialog's PVFormEvent handler when the dialog reports OK. Each handler sets its field back
''' to Nothing on OK and on CLOSE, so the dialog can be opened again. Batch jobs walk BaseDataView
''' in view order, show fProgress, and finish with FillDataGrid so the balances are reloaded.
''' </summary>
Public NotInheritable Class frmRozrachunkiKs
    Inherits frmBaseDataGrid

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Designer-generated constructor; any extra setup belongs after InitializeComponent, once the
    ''' designer controls exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Shared by the PRINTWEZW, PRINTPOTW, SENDEMAILWEZW and SENDEMAILPOTW tags: while it is not
    ''' Nothing, none of them opens a second dialog, and fWezwPotw_PVFormEvent resets it on OK and
    ''' CLOSE.
    ''' </summary>
    Private WithEvents fWezwPotw As frmWezwPotw
    ''' <summary>
    ''' Date dialog opened by OBLICZODSETKI; its OK event hands the chosen date to ObliczOdsetki.
    ''' </summary>
    Private WithEvents fData As frmChangeDate
    ''' <summary>
    ''' Reused by the automatic settlement and note batches: each creates it, checks CancelPresed
    ''' once per account, then closes it and sets it back to Nothing.
    ''' </summary>
    Private WithEvents fProgress As frmProgress
    ''' <summary>
    ''' Separate from fWezwPotw so the PSKS/WZKS dialog can be open alongside it; its handler prints
    ''' only for the grid's current row.
    ''' </summary>
    Private WithEvents fWezwPotwKs As frmWezwPotw
    ''' <summary>
    ''' Set by PRINTZESTNAL; on OK the handler picks one of three reports from the chosen
    ''' TypWydruku.
    ''' </summary>
    Private WithEvents fPrintRozrachunkiKsNalZob As frmPrintRozrachunkiKsNal
    ''' <summary>
    ''' Parameter dialog for automatic settlement; the settlement loop runs in its OK handler, not
    ''' in PVButtonClick.
    ''' </summary>
    Private WithEvents fRozrachunkiRozliczAuto As frmRozrachunkiRozliczAuto
    ''' <summary>
    ''' Parameter dialog for automatic interest notes; its OK handler asks for confirmation and then
    ''' runs the loop.
    ''' </summary>
    Private WithEvents fRozrachunkiNotyAuto As frmRozrachunkiNotyAuto

#Region " funkcje i procedury PV "

    ''' <summary>
    ''' Access to this grid is checked against the RozrachunkiKs role, built on the application
    ''' database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.RozrachunkiKs)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand
            Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
            Dim lCmd As String = ""
            ' Command holds only the select list. KwotaOdsetek adds the three interest sources,
            ' and Saldo subtracts the same three from the principal Kwota, so Saldo always equals
            ' Kwota minus KwotaOdsetek.
            lObjSqlCommand.Command = "SELECT     V_KONTA_ALL.Id AS IdKonta, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, ISNULL(ROZRACH.Kwota, 0) AS Kwota, ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek, ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) - ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo"
            lCmd &= " FROM V_KONTA_ALL LEFT OUTER JOIN "
            lCmd &= "        (SELECT V_KONTA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkoweKs.Kwota) AS KwotaOdsetek "
            ' Interest documents are matched to the account on IdKonta and on IdPozycjiSlownika,
            ' with both-NULL counted as a match; a plain equality would drop every row where
            ' IdPozycjiSlownika is NULL on both sides.
            lCmd &= "         FROM tbDokumentyOdsetkoweKs INNER JOIN V_KONTA_ALL ON tbDokumentyOdsetkoweKs.IdKonta = V_KONTA_ALL.Id AND (tbDokumentyOdsetkoweKs.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika OR tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL AND V_KONTA_ALL.IdPozycjiSlownika IS NULL) INNER JOIN tbOkresy ON tbDokumentyOdsetkoweKs.IdOkresu = tbOkresy.Id"
            ' Only documents whose IdPozycjiRozrachunku and IdDokumentu are both NULL, and whose
            ' period RokMiesiac is at or before @RokMiesiacDo, go into the ODSNOTYR sum.
            lCmd &= "         WHERE      (tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkoweKs.IdDokumentu IS NULL) AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) "
            lCmd &= "         GROUP BY V_KONTA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"
            ' ODS sums V_ROZRACHUNKI_KS_ODSETKI per account up to the same @RokMiesiacDo cutoff.
            lCmd &= "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS_ODSETKI WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ODS ON V_KONTA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"
            ' ROZRACH supplies both the principal Kwota and its own KwotaOdsetek, each summed per
            ' account up to @RokMiesiacDo.
            lCmd &= "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH ON V_KONTA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"
            lCmd &= " tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id"
            lObjSqlCommand.From = lCmd
            ' Grouping is done inside the subqueries, so the outer query must have no GROUP BY;
            ' adding one here would require every selected column to be grouped or aggregated.
            lObjSqlCommand.GroupBy = ""
            Return lObjSqlCommand
        End Get
    End Property

    ''' <summary>
    ''' Column names must match the aliases produced by PVSqlCommand. The amount format puts literal
    ''' spaces between thousands groups, so 1234567.5 shows as 1 234 567.50, with the culture's
    ''' decimal separator.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 70, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKonta", "Nazwa konta", 200, HorizontalAlignment.Left, "", True))
        ' This column shows the principal sum Kwota; the Saldo column further down is Kwota minus
        ' all interest.
        lObjColumns.Add(New CFormDataGridColumn("Kwota", "Saldo nal. gł.", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaOdsetek", "Odsetki", 80, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Saldo", "Saldo", 120, HorizontalAlignment.Right, "### ### ##0.00", True))
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
    End Sub

    ''' <summary>
    ''' Each item's tag is the string PVButtonClick switches on. A new item needs a matching Case
    ''' there; otherwise its click falls through to MyBase.PVButtonClick.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista", "PRINTLISTA", "PRINTLISTA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista - krotność miesięcznego obciążenia", "LISTAKR", "LISTAKR", Nothing)
        ' Items with the text "-" and empty tags act as separators in the drop-down.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Wezwanie do zapłaty", "PRINTWEZW", "PRINTWEZW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Potwierdzenie salda", "PRINTPOTW", "PRINTPOTW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie należności / zobowiązań", "PRINTZESTNAL", "PRINTZESTNAL", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Potwierdzenie salda (księgowe) na dzień", "PSKSNADZIEN", "PSKSNADZIEN", Nothing)

        ' This menu holds the actions that change data (interest, settlement, notes) or send
        ' messages; their enabled state is refreshed in PVOnBaseMnuStripOpening.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Oblicz odsetki na dzień ...", "OBLICZODSETKI", "OBLICZODSETKI", CApp.GetResIcon("Procent"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Rozlicz rozrachunki automatycznie", "ROZLICZAUTO", "ROZLICZAUTO", CApp.GetResIcon("Ksieguj16"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "Automatyczne generowanie i księgowanie not odsetkowych", "AUTONOTY", "AUTONOTY", CApp.GetResIcon("HandWrite"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Wyślij powiadomienia SMS", "SENDSMS", "SENDSMS", CApp.GetResIcon("SendMail"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Utwórz przesyłki e-mail - wezwanie do zapłaty", "SENDEMAILWEZW", "SENDEMAILWEZW", CApp.GetResIcon("SendMail"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "Utwórz przesyłki e-mail - potwierdzenie salda", "SENDEMAILPOTW", "SENDEMAILPOTW", CApp.GetResIcon("SendMail"))
    End Sub

    ''' <summary>
    ''' Runs every time the context menu opens, so enabled states follow the current row and filter
    ''' at that moment. Items not set here, such as LISTAKR and PSKSNADZIEN, keep whatever state the
    ''' base class gives them.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTLISTA", DtGrid.CurrentRowIndex >= 0)
        ' VB's And does not short-circuit, so mObjFiltr.Saldo is read even when no row is current;
        ' the Filtr must therefore be a non-Nothing CFiltrRozrachunkiKs whenever the menu opens.
        ' The call-to-pay items are enabled only under the Niedoplata balance filter.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTWEZW", DtGrid.CurrentRowIndex >= 0 And mObjFiltr.Saldo = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPOTW", DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTZESTNAL", DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PSKS", DtGrid.CurrentRowIndex >= 0)
        ' Interest calculation needs both a current row and mObjFiltr.Is to be true.
        PVSetEnabledToolStripItem(BaseToolStripExt, "OBLICZODSETKI", mObjFiltr.Is And DtGrid.CurrentRowIndex >= 0)
        ' SMS sending also requires the WysylanieSMS role, with any role type and any apply mode.
        PVSetEnabledToolStripItem(BaseToolStripExt, "SENDSMS", DtGrid.CurrentRowIndex >= 0 And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieSMS, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))
        PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAILWEZW", DtGrid.CurrentRowIndex >= 0 And mObjFiltr.Saldo = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)
        PVSetEnabledToolStripItem(BaseToolStripExt, "SENDEMAILPOTW", DtGrid.CurrentRowIndex >= 0)
    End Sub

    ''' <summary>
    ''' Filtr is read before the base call. With a filter set, the form is not editable; without
    ''' one, the form is editable but its grid is not.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim mObjFltr As CFiltrRozrachunkiKs = Filtr
        MyBase.PVKlawisze()
        If Not IsNothing(mObjFltr) Then
            Me.IsEditable = False
        Else
            Me.IsEditable = True
            DtGrid.IsEditable = False
        End If
        ' Add and Delete are hidden in both cases, matching PVGetFormDbItem and PVGetDbItem, which
        ' return Nothing.
        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)
    End Sub

    ''' <summary>
    ''' Of all the event types, only FiltrChange has an effect here; the other Case branches are
    ''' empty.
    ''' </summary>
    Private Sub frmRozrachunkiKs_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim mObjFilter As CFiltrRozrachunkiKs = Filtr
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                ' Uses the new filter from e.Item rather than the Filtr value read above. When
                ' FiltrKonto.Is is false, the caption keeps its previous text.
                mObjFilter = e.Item
                If Not IsNothing(mObjFilter) Then
                    If mObjFilter.FiltrKonto.Is Then
                        Me.Text = "Rozrachunki - (" & mObjFilter.FiltrKonto.Konto.ToText & ")"
                    End If
                End If
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    ''' <summary>
    ''' No per-row edit form exists for this grid; returning Nothing goes with Add and Delete being
    ''' hidden in PVKlawisze.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return Nothing
    End Function

    ''' <summary>
    ''' Supplies the filter dialog whose result reaches this form as the FiltrChange event.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrRozrachunkiKs()
    End Function

    ''' <summary>
    ''' Rows are not mapped to database objects; row actions build CKonto from NrKontaValue
    ''' themselves.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return Nothing
    End Function

    ''' <summary>
    ''' Tags from the menus and toolbar land here. Most cases only open a child form and return,
    ''' leaving the work to its PVFormEvent handler; unknown tags go to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        Dim mObjRozrKonta As CBaseRozrachunekKonta
        Dim mObjKonto As CKonto = Nothing
        Dim mRet As CRet
        Dim mStrSql As String = ""
        Dim mObjReport As CBaseReport
        Dim mSDate As CDateTime
        Dim mObjFrmRozrachunkiKontaKs As frmRozrachunkiKonta
        Dim mObjPrintRNZ As CPrintRozrachunkiKsNalZob
        Dim mIndex As Integer
        Dim mokres As COkres = Nothing

        Select Case lStrButtonTag
            ' OK is forwarded to the base class as CLOSE, so confirming simply closes the grid.
            Case "OK"
                MyBase.PVButtonClick("CLOSE")
            ' Opens a non-modal settlement window for the current row's account over the filter's
            ' Okres. An account whose number does not resolve (Id not above 0) is skipped without
            ' a message.
            Case "OPEN"
                If Not DtGrid.CurrentRowIndex < 0 Then
                    If Not IsNothing(BaseDataView.Item(DtGrid.CurrentRowIndex)) Then
                        ' The account is looked up by the row's NrKontaValue, with an empty first
                        ' argument.
                        mObjKonto = New CKonto("", BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKontaValue"))
                        If mObjKonto.Id > 0 Then
                            mObjRozrKonta = New CRozrachunekKontaKs(ObjApp.Db, mObjKonto, mObjFiltr.Okres)
                            mObjFrmRozrachunkiKontaKs = New frmRozrachunkiKonta
                            mObjFrmRozrachunkiKontaKs.Item = mObjRozrKonta
                            mObjFrmRozrachunkiKontaKs.Show()
                            mObjFrmRozrachunkiKontaKs.PVSetFocus("DEFAULT")
                        End If
                    End If
                End If

            ' Only asks for the date, defaulting to the user's DataSystemowa; the calculation runs
            ' in fData_PVFormEvent after OK.
            Case "OBLICZODSETKI"
                mSDate = New CDateTime(ObjApp.CurrentUser.Config.DataSystemowa.Date)
                fData = New frmChangeDate
                fData.Item = mSDate
                fData.Text = "Data odsetek"
                fData.Show()
                fData.PVSetFocus("DEFAULT")

            ' Asks first with No as the default button, then calls RozliczAuto for every account
            ' in view order. mRet is overwritten for each account, so the final message reflects
            ' the last account processed.
            Case "ROZLICZAUTO_OLD"
                Dim mResult As MsgBoxResult
                mResult = MsgBox("Zarachować automatycznie zapłaty na najstarsze zaległości?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Automatyczne rozliczanie")
                If mResult = MsgBoxResult.Yes Then
                    mRet = New CRet
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(0, "Rozliczanie ...", "Postęp")
                    fProgress.AllowCancel = True
                    fProgress.Show()
                    ' Walks BaseDataView, i.e. the rows as currently filtered and sorted in the
                    ' grid, not only the selected ones.
                    For mIndex = 0 To BaseDataView.Count - 1
                        If Not IsNothing(BaseDataView.Item(mIndex)) Then
                            mObjKonto = New CKonto("", BaseDataView.Item(mIndex)("NrKontaValue"))
                            ' The percentage is (mIndex + 1) / Count * 100, so the 3rd of 8 rows
                            ' reports 37.5.
                            fProgress.ItemProgress = New CProgress((mIndex + 1) / BaseDataView.Count * 100, "Rozliczanie ... (" & mIndex & " z " & BaseDataView.Count & ")", "Postęp")
                            ' Cancel is checked after the progress update and before the account
                            ' is settled, so the account shown when cancelling is left untouched.
                            If fProgress.CancelPresed Then
                                Exit For
                            End If
                            If mObjKonto.Id > 0 Then
                                mObjRozrKonta = New CRozrachunekKontaKs(ObjApp.Db, mObjKonto, mObjFiltr.Okres)
                                mRet = mObjRozrKonta.RozliczAuto
                            End If
                        End If
                    Next
                    Windows.Forms.Cursor.Current = Cursors.Default
                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                    End If
                    fProgress = Nothing
                    If mRet.BResult = False Then
                        mRet.MessageBox("Automatyczne rozliczanie rozrachunków", MsgBoxStyle.Information)
                    End If
                    ' Reloads the grid so the balances reflect the new settlements.
                    FillDataGrid()
                End If

            ' Only creates the parameter dialog; fRozrachunkiRozliczAuto_PVFormEvent performs the
            ' settlement on OK.
            Case "ROZLICZAUTO"
                fRozrachunkiRozliczAuto = New frmRozrachunkiRozliczAuto()
                fRozrachunkiRozliczAuto.Item = New CRozrachunkiAutoParams()
                fRozrachunkiRozliczAuto.Show()
                fRozrachunkiRozliczAuto.PVSetFocus("")

            ' Only creates the parameter dialog; fRozrachunkiNotyAuto_PVFormEvent generates and
            ' books the notes on OK.
            Case "AUTONOTY"
                fRozrachunkiNotyAuto = New frmRozrachunkiNotyAuto()
                fRozrachunkiNotyAuto.Item = New CRozrachunkiNotyAutoParams()
                fRozrachunkiNotyAuto.Show()
                fRozrachunkiNotyAuto.PVSetFocus("")

            Case "AUTONOTY_OLD"
                Exit Sub

            ' Report built from the whole current filter. An empty SelectionFormula means no extra
            ' record selection on top of it.
            Case "PRINTLISTA"
                mObjReport = New CReportRozrachunkiKs(Filtr)
                mObjReport.SelectionFormula = ""
                Dim mObjFrmReport As New frmBaseReport
                mObjFrmReport.Show()
                mObjFrmReport.SetReport(mObjReport)

            Case "LISTAKR"
                mObjReport = New CReportRozrachunkiKsKr(Filtr)
                mObjReport.SelectionFormula = ""
                Dim mObjFrmReport As New frmBaseReport
                mObjFrmReport.Show()
                mObjFrmReport.SetReport(mObjReport)

            Case "PRINTZESTNAL_OLD"
                mObjReport = New CReportRozrachunkiKsOkresy(Filtr)
                mObjReport.SelectionFormula = ""
                Dim mObjFrmReport As New frmBaseReport
                mObjFrmReport.Show()
                mObjFrmReport.SetReport(mObjReport)

            ' The account for the summary comes from the filter's FiltrKonto (its Id and
            ' IdPozycjiSlownika), not from the current grid row.
            Case "PRINTZESTNAL"
                mObjPrintRNZ = New CPrintRozrachunkiKsNalZob
                mObjPrintRNZ.Konto = New CKonto(mObjFiltr.FiltrKonto.Konto.Id, mObjFiltr.FiltrKonto.Konto.IdPozycjiSlownika)
                fPrintRozrachunkiKsNalZob = New frmPrintRozrachunkiKsNal
                fPrintRozrachunkiKsNalZob.Item = mObjPrintRNZ
                fPrintRozrachunkiKsNalZob.Show()
                fPrintRozrachunkiKsNalZob.PVSetFocus("DEFAULT")

            ' If fWezwPotw is already open, from any of its four tags, the click does nothing.
            Case "PRINTWEZW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty)

                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            ' Same dialog with the PotwierdzenieSalda text type. On OK, Destination and
            ' KartotekaKonta decide which report the handler builds.
            Case "PRINTPOTW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda)
                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If
            ' Interest is unchecked and locked, and the account-card option is locked.
            ' fWezwPotwKs_PVFormEvent then prints for the current row's account only.
            Case "PSKS"
                If IsNothing(fWezwPotwKs) Then
                    fWezwPotwKs = New frmWezwPotw
                    fWezwPotwKs.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda)
                    fWezwPotwKs.ChkOdsetki.Enabled = False
                    fWezwPotwKs.ChkOdsetki.Checked = False
                    fWezwPotwKs.ChkKartotekaKonta.Enabled = False
                    fWezwPotwKs.Show()
                    fWezwPotwKs.PVSetFocus("DEFAULT")
                End If
            ' Modal variant with the date controls shown. The local form is disposed after the
            ' block, whatever the dialog result.
            Case "PSKSNADZIEN"
                Dim mFrmWzpKs As New frmWezwPotw
                Dim mObjWzpKs As New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda)
                mFrmWzpKs.Item = mObjWzpKs
                mFrmWzpKs.ChkOdsetki.Enabled = False
                mFrmWzpKs.ChkOdsetki.Checked = False
                mFrmWzpKs.ChkKartotekaKonta.Enabled = False
                mFrmWzpKs.DtData.Visible = True
                mFrmWzpKs.LblData.Visible = True
                ' Nothing is printed unless the dialog returns OK and a grid row is current.
                If mFrmWzpKs.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    mObjWzpKs = mFrmWzpKs.Item
                    ' The dialog result is completed with PominNieAktywne from the current filter
                    ' before any report is built.
                    mObjWzpKs.PominNieAktywne = CType(Filtr, CFiltrRozrachunkiKs).PominNieAktywne
                    If Not DtGrid.CurrentRowIndex < 0 Then
                        If Not IsNothing(BaseDataView.Item(DtGrid.CurrentRowIndex)) Then
                            ' The account comes from the filter's FiltrKonto, not from the current
                            ' row; the row checks above only require that some row is current.
                            mObjKonto = New CKonto("", CType(Filtr, CFiltrRozrachunkiKs).FiltrKonto.Konto.NrKontaValue)
                            ' An analytic account is reported as the range from itself to itself.
                            ' Otherwise the range runs from the first to the last entry of
                            ' GetAllAnal.
                            If mObjKonto.Analityczne Then
                                mObjReport = New CReportRozrachunkiKsPSNaDzien(mObjKonto, mObjKonto, mObjWzpKs)
                                mObjReport.SelectionFormula = ""
                                Dim mObjFrmReport As New frmBaseReport
                                mObjFrmReport.Show()
                                mObjFrmReport.SetReport(mObjReport)
                            Else
                                ' A VB Collection is 1-based, so Item(1) and Item(Count) are its
                                ' ends: with 3 analytic accounts, the range is the first to the
                                ' third. An empty collection produces no report and no message.
                                Dim mColl As Collection = mObjKonto.GetAllAnal
                                If mColl.Count > 0 Then
                                    Dim mObjKontoOd As CKonto = CType(mColl.Item(1), CKonto)
                                    Dim mObjKontoDo As CKonto = CType(mColl.Item(mColl.Count), CKonto)
                                    mObjReport = New CReportRozrachunkiKsPSNaDzien(mObjKontoOd, mObjKontoDo, mObjWzpKs)
                                    mObjReport.SelectionFormula = ""
                                    Dim mObjFrmReport As New frmBaseReport
                                    mObjFrmReport.Show()
                                    mObjFrmReport.SetReport(mObjReport)
                                End If
                            End If

                        End If
                    End If
                End If
                ' Forms shown with ShowDialog are not disposed when they close, so this explicit
                ' Dispose releases the dialog.
                mFrmWzpKs.Dispose()
            ' Like PSKS but with the WezwanieDoZaplaty text type; it shares fWezwPotwKs, so only
            ' one of the two can be open at once.
            Case "WZKS"
                If IsNothing(fWezwPotwKs) Then
                    fWezwPotwKs = New frmWezwPotw
                    fWezwPotwKs.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty)
                    fWezwPotwKs.ChkOdsetki.Enabled = False
                    fWezwPotwKs.ChkOdsetki.Checked = False
                    fWezwPotwKs.ChkKartotekaKonta.Enabled = False
                    fWezwPotwKs.Show()
                    fWezwPotwKs.PVSetFocus("DEFAULT")
                End If

            ' Collects SMS recipients from every row of PVGetDataTable, not only the selected
            ' ones. A row qualifies only if it has an IdPozycjiSlownika, that entry's Akt is Yes,
            ' and its SMS phone is at least 9 characters long.
            Case "SENDSMS"
                Dim mTable As DataTable = Nothing
                Dim mObjRow As DataRow = Nothing
                Dim mObjPozSl As CPozycjaSlownika = Nothing
                Dim mObjSmsAny As CSmsAny = Nothing
                Dim mSmsGroup As New CSmsGroup
                Dim mFrmSmsGroup As frmSendSmsGroup = Nothing

                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The wait cursor goes back to default only inside the Count > 0 branch below.
                mTable = PVGetDataTable()
                If mTable.Rows.Count > 0 Then
                    For Each mObjRow In mTable.Rows
                        If Not IsDBNull(mObjRow.Item("IdPozycjiSlownika")) Then
                            mObjPozSl = New CPozycjaSlownika(CType(mObjRow.Item("IdPozycjiSlownika"), Integer))
                            If mObjPozSl.Akt = CApp.YesNo.Yes And Len(mObjPozSl.TelefonKomorkowySms) >= 9 Then
                                mObjSmsAny = Nothing
                                mObjSmsAny = New CSmsAny(mObjPozSl.TelefonKomorkowySms)
                                mObjSmsAny.NazwaKontrahenta = mObjPozSl.Nazwa & ", " & mObjPozSl.Ulica & ", " & mObjPozSl.Miejscowosc
                                ' The suffix uses Kwota (principal), not Saldo. A positive amount
                                ' is tagged nadplata and a negative one niedoplata, both shown as
                                ' absolute values: -150.5 becomes " 150.50 (niedoplata)", and zero
                                ' gets no tag.
                                Select Case CType(mObjRow.Item("Kwota"), Decimal)
                                    Case Is > 0
                                        mObjSmsAny.Suffix = " " & Format(Math.Abs(CType(mObjRow.Item("Kwota"), Decimal)), "### ### ##0.00") & " (nadplata)"
                                    Case Is < 0
                                        mObjSmsAny.Suffix = " " & Format(Math.Abs(CType(mObjRow.Item("Kwota"), Decimal)), "### ### ##0.00") & " (niedoplata)"
                                    Case Is = 0
                                        mObjSmsAny.Suffix = " " & Format(CType(mObjRow.Item("Kwota"), Decimal), "### ### ##0.00")
                                End Select
                                ' Under the Niedoplata filter, rows with Kwota >= 0 are left out:
                                ' Kwota 0 is skipped, Kwota -10 is kept. Under any other filter,
                                ' every qualifying row is added.
                                If Not (CType(mObjRow.Item("Kwota"), Decimal) >= 0 And CType(Filtr, CFiltrRozrachunkiKs).Saldo = CFiltrRozrachunkiKs.eTypSalda.Niedoplata) Then
                                    mSmsGroup.Pozycje.Add(mObjSmsAny)
                                End If

                            End If
                        End If
                    Next
                    Windows.Forms.Cursor.Current = Cursors.Default
                    ' The group form opens only if at least one recipient passed the checks;
                    ' otherwise the action ends silently.
                    If mSmsGroup.Pozycje.Count > 0 Then
                        mFrmSmsGroup = New frmSendSmsGroup
                        mFrmSmsGroup.Item = mSmsGroup
                        mFrmSmsGroup.Show()
                        mFrmSmsGroup.PVSetFocus("")
                    End If
                End If

            ' The e-mail variants reuse fWezwPotw with Destination Email. The handler then creates
            ' one message per selected grid row.
            Case "SENDEMAILWEZW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.WezwanieDoZaplaty, CWezwPotw.eDestination.Email)
                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If

            Case "SENDEMAILPOTW"
                If IsNothing(fWezwPotw) Then
                    fWezwPotw = New frmWezwPotw
                    fWezwPotw.Item = New CWezwPotw(CTekst.eTypTekstu.PotwierdzenieSalda, CWezwPotw.eDestination.Email)
                    fWezwPotw.Show()
                    fWezwPotw.PVSetFocus("DEFAULT")
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select

    End Sub

    ''' <summary>
    ''' On OK, the dialog is closed and its field cleared before any work, so the menu can open it
    ''' again. The Printer destination builds one report for the whole current filter; the Email
    ''' destination builds a PDF per selected account.
    ''' </summary>
    Private Sub fWezwPotw_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWezwPotw.PVFormEvent
        Dim CObjReport As CBaseReport
        Dim mObjWzp As CWezwPotw
        Dim mObjKonto As CKonto = Nothing
        Dim mObjFilter As CFiltrRozrachunkiKs = Filtr
        Dim mObjFiltrRK As CFiltrRozrachunkiKs = Nothing
        Dim lIndex As Integer

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fWezwPotw.Close()
                fWezwPotw = Nothing
                mObjWzp = e.Item
                Select Case mObjWzp.Destination
                    Case CWezwPotw.eDestination.Printer
                        Dim miDrukNa As Boolean = True
                        ' KartotekaKonta chooses the account-card variant of the report; the same
                        ' choice is repeated for each e-mail recipient below.
                        If mObjWzp.KartotekaKonta Then
                            CObjReport = New CReportRozrachunkiKsWezwPotwKK(Filtr, mObjWzp)
                        Else
                            CObjReport = New CReportRozrachunkiKsWezwPotw(Filtr, mObjWzp)
                        End If

                        CObjReport.SelectionFormula = ""
                        Dim mObjFrmReport As New frmBaseReport
                        mObjFrmReport.Show()
                        mObjFrmReport.SetReport(CObjReport)

                    Case CWezwPotw.eDestination.Email

#Region " WYSYŁANIE PRZESYŁEK E-MAIL "

                        Dim mSmtpTools As New CSmtpTools
                        Dim mSubject As String = ""
                        Dim mBody As String = ""
                        Dim mRet As New CRet
                        Dim mRetWarn As New CRet
                        Dim mAsk As String = ""
                        Dim mResult As MsgBoxResult

                        ' SMTP settings are checked first; if they fail, nothing else happens and
                        ' the failure is shown at the end of this branch.
                        mRet = ObjApp.CurrentUser.SmtpCfgIsOk
                        If mRet.BResult = True Then
                            ' A fresh filter keeps the current Okres and Saldo, and its account is
                            ' replaced for each recipient, so every PDF covers one account.
                            mObjFiltrRK = New CFiltrRozrachunkiKs(mObjFilter.Okres)
                            mObjFiltrRK.Saldo = mObjFilter.Saldo
                            mBody = "W załączeniu przesyłam: " & mObjWzp.Tytul & "."
                            ' Entries are indices into BaseDataView for the selected grid rows;
                            ' with none selected, the branch exits after a message.
                            Dim lArr As ArrayList = DtGrid.PVGetSelectedRows
                            If lArr.Count = 0 Then
                                MsgBox("Brak zaznaczonych osób!", MsgBoxStyle.OkOnly, "Wysyłanie E-mail")
                                Exit Sub
                            End If
                            Dim mObjFolder As CFolderPrzesylekEmail = Nothing
                            ' Messages must be stored in the Rozrachunki e-mail folder; without
                            ' one, nothing is created.
                            mObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Rozrachunki)
                            If IsNothing(mObjFolder) Then
                                MsgBox("Brak folderu przesyłek e-mail dla rozrachunków! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                                Exit Sub
                            End If
                            ' The count in the question is the number of selected rows; recipients
                            ' skipped later for a missing address or a bad account still appear in
                            ' it.
                            Select Case mObjWzp.Typ
                                Case CTekst.eTypTekstu.WezwanieDoZaplaty
                                    mAsk = "Utworzyć przesyłki e-mail z wezwaniami do zapłaty dla " & lArr.Count & " odbiorców?"
                                Case CTekst.eTypTekstu.PotwierdzenieSalda
                                    mAsk = "Utworzyć przesyłki e-mail z potwierdzeniami sald dla " & lArr.Count & " odbiorców?"
                            End Select
                            mResult = MsgBox(mAsk, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Wysyłanie")

                            If mResult = MsgBoxResult.Yes Then
                                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                                Dim mFrmProgress As New frmProgress
                                mFrmProgress.ItemProgress = New CProgress(0, "Tworzenie przesyłek e-mail ...", "Postęp")
                                mFrmProgress.AllowCancel = False
                                mFrmProgress.Show()
                                Dim mCount As Integer = 0
                                Dim mCrpRep As CCrpReport = Nothing
                                Dim mStream As IO.Stream = Nothing
                                Dim mPrzesyłka As CPrzesylkaEmail = Nothing
                                Dim mIloscOK As Integer = 0
                                ' Each recipient passes through its own chain of checks. A failure
                                ' at any stage adds an info item to mRetWarn, and the loop moves
                                ' on to the next row instead of stopping.
                                For Each lIndex In lArr
                                    mCount += 1
                                    mFrmProgress.ItemProgress = New CProgress((mCount / lArr.Count) * 100, "Tworzenie przesyłek e-mail ... (" & mCount & " z " & lArr.Count & ")", "Postęp")
                                    ' The percentage is mCount / lArr.Count * 100, so the 2nd of 5
                                    ' recipients shows 40.
                                    mObjKonto = New CKonto("", BaseDataView.Item(lIndex)("NrKontaValue"))
                                    ' Only accounts that resolve (Id > 0) and are of the
                                    ' PozycjaSlownika type get a message; any other row is
                                    ' recorded as a Błędne konto error.
                                    If mObjKonto.Id > 0 And mObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                                        ' EmailSendOplaty must be Yes and the address non-blank.
                                        ' With Yes but a blank address, a warning is recorded;
                                        ' when EmailSendOplaty is not Yes, the account is skipped
                                        ' without any entry.
                                        If mObjKonto.PozycjaSlownika.EmailSendOplaty = CApp.YesNo.Yes And Not Trim(mObjKonto.PozycjaSlownika.Email) = "" Then
                                            ' The shared filter is changed in place for each
                                            ' account before its report is built, so each report
                                            ' reflects only this account.
                                            mObjFiltrRK.FiltrKonto.Konto = mObjKonto
                                            mObjFiltrRK.FiltrKonto.Is = True
                                            If mObjWzp.KartotekaKonta Then
                                                CObjReport = New CReportRozrachunkiKsWezwPotwKK(mObjFiltrRK, mObjWzp)
                                            Else
                                                CObjReport = New CReportRozrachunkiKsWezwPotw(mObjFiltrRK, mObjWzp)
                                            End If

                                            CObjReport.SelectionFormula = ""
                                            ' A new CCrpReport per recipient loads the report and
                                            ' exports it to PDF into mStream. A failure while
                                            ' loading or exporting records the account number with
                                            ' the first message of mRet.
                                            mCrpRep = New CCrpReport
                                            mRet = mCrpRep.SetReport(CObjReport)
                                            If mRet.BResult = True Then
                                                mStream = Nothing
                                                ' mStream is reset to Nothing before each export, so
                                                ' no stream from a previous recipient is carried
                                                ' over.
                                                mRet = mCrpRep.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, mStream)
                                                If mRet.BResult = True Then
                                                    mPrzesyłka = New CPrzesylkaEmail
                                                    mPrzesyłka.Folder = mObjFolder
                                                    mPrzesyłka.AddAdresat(mObjKonto.PozycjaSlownika, CAdresatPrzesylkiEmail.eTyp.Do)
                                                    mPrzesyłka.Temat = mObjWzp.Tytul
                                                    mPrzesyłka.Tresc = mBody
                                                    If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then
                                                        mPrzesyłka.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                                                    End If
                                                    Select Case mObjWzp.Typ
                                                        Case CTekst.eTypTekstu.WezwanieDoZaplaty
                                                            mPrzesyłka.AddZalacznik("WezwanieDoZaplaty.pdf", mStream)
                                                        Case CTekst.eTypTekstu.PotwierdzenieSalda
                                                            mPrzesyłka.AddZalacznik("PotwierdzenieSalda.pdf", mStream)
                                                    End Select
                                                    ' The stream is disposed before Save, so Save cannot
                                                    ' rely on reading the attachment from it.
                                                    If Not IsNothing(mStream) Then
                                                        mStream.Dispose()
                                                    End If
                                                    ' Each message is saved in its own transaction:
                                                    ' commit and count on success, roll back and warn on
                                                    ' failure, so one failing recipient does not undo
                                                    ' the others.
                                                    mPrzesyłka.BeginTrans()
                                                    mRet = mPrzesyłka.Save
                                                    If mRet.BResult Then
                                                        mPrzesyłka.CommitTrans()
                                                        mIloscOK += 1
                                                    Else
                                                        mPrzesyłka.RollbackTrans()
                                                        mRetWarn.AddInfoItemBlad(mObjKonto.NrKonta & " - " & mRet.Item(0))
                                                    End If
                                                Else
                                                    mRetWarn.AddInfoItemBlad(mObjKonto.NrKonta & " - " & mRet.Item(0))
                                                End If
                                            Else
                                                mRetWarn.AddInfoItemBlad("Błąd raportu: " & mObjKonto.NrKonta & " - " & mRet.Item(0))
                                            End If
                                        Else
                                            ' Repeats the address check so that only accounts
                                            ' flagged for e-mail but lacking an address produce a
                                            ' warning.
                                            If mObjKonto.PozycjaSlownika.EmailSendOplaty = CApp.YesNo.Yes And Trim(mObjKonto.PozycjaSlownika.Email) = "" Then
                                                mRetWarn.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, mObjKonto.PozycjaSlownika.Nazwa & ". " & "Brak adresu e-mail."))
                                            End If
                                        End If
                                    Else
                                        mRetWarn.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, ("Błędne konto: " & mObjKonto.NrKonta) & ""))
                                    End If
                                    ' Checked after each recipient is fully processed.
                                    If mFrmProgress.CancelPresed Then
                                        Exit For
                                    End If
                                Next
                                If Not IsNothing(mFrmProgress) Then
                                    mFrmProgress.Close()
                                End If
                                mFrmProgress = Nothing

                                Windows.Forms.Cursor.Current = Cursors.Default

                                ' The count shown covers only committed messages; any warnings
                                ' then open in a separate non-modal list.
                                MsgBox("Utworzono " & mIloscOK & " przesyłek e-mail!", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")

                                If mRetWarn.InfoItems.Count > 0 Then
                                    Dim mFrmInfoList As New frmInfoList
                                    mFrmInfoList.Item = mRetWarn.InfoItems
                                    mFrmInfoList.Show()
                                    mFrmInfoList.PVSetFocus("")
                                End If
                            End If
                        Else
                            mRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                        End If

#End Region

                End Select

            ' Closing without OK only clears the field, so the next menu click creates a new
            ' dialog.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWezwPotw = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' On OK, prints the confirmation (PotwierdzenieSalda) or call-to-pay (WezwanieDoZaplaty)
    ''' report for the current row's account, passing only the dialog's Tekst. With no current row,
    ''' or an account that does not resolve, nothing is printed.
    ''' </summary>
    Private Sub fWezwPotwKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWezwPotwKs.PVFormEvent
        Dim CObjReport As CBaseReport = Nothing
        Dim mObjWzp As CWezwPotw
        Dim mObjKonto As CKonto
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fWezwPotwKs.Close()
                fWezwPotwKs = Nothing
                ' The dialog is already closed at this point, so the current row is read from the
                ' grid as it stands after the dialog.
                If Not DtGrid.CurrentRowIndex < 0 Then
                    If Not IsNothing(BaseDataView.Item(DtGrid.CurrentRowIndex)) Then
                        mObjKonto = New CKonto("", BaseDataView.Item(DtGrid.CurrentRowIndex)("NrKontaValue"))
                        If mObjKonto.Id > 0 Then
                            mObjWzp = e.Item
                            Select Case mObjWzp.Typ
                                Case CTekst.eTypTekstu.PotwierdzenieSalda
                                    CObjReport = New CReportRozrachunkiKontaKsPS(mObjKonto, mObjWzp.Tekst)
                                Case CTekst.eTypTekstu.WezwanieDoZaplaty
                                    CObjReport = New CReportRozrachunkiKontaKsWZ(mObjKonto, mObjWzp.Tekst)
                            End Select
                            CObjReport.SelectionFormula = ""
                            Dim mObjFrmReport As New frmBaseReport
                            mObjFrmReport.Show()
                            mObjFrmReport.SetReport(CObjReport)
                        End If
                    End If
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWezwPotwKs = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Works in two phases and returns the result of the last write attempted. First, stored
    ''' interest is zeroed across the whole table for Ma-type and settled entries, whatever the
    ''' account filter. Then, for each open Wn entry of the filtered account that has an interest
    ''' kind, it computes the interest up to lDataNaDzien and stores it, or marks the entry settled
    ''' when nothing remains. The grid is reloaded at the end.
    ''' </summary>
    Private Function ObliczOdsetki(ByVal lDataNaDzien As Date) As CRet
        Dim mDt As DataTable
        Dim mRow As DataRow
        Dim mSqlCmd As New CSqlCommand
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        Dim mFiltrKonta As CFiltrKonto
        Dim lCommand As System.Data.SqlClient.SqlCommand = Nothing
        Dim mRet As New CRet
        Dim mObjFrmProgress As frmProgress
        Dim mCount As Integer = 0
        Dim mCountAll As Integer = 0
        Dim mObjRodzOds As CRodzajOdsetek
        Dim mSumaOdsetek As Decimal = 0
        Dim mSuma As Decimal = 0
        Dim mTermin As Date
        Dim mIdRozrachunku As Integer = 0

        'USUNIECIE ZAPISOW POSREDNICH - ODSETKI
        ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0 WHERE KwotaOdsetek <> 0 AND Typ = " & CApp.eTypRozrachunku.Ma)
        ' Together with the statement above, this reset has no account condition, so it affects
        ' every account, not only the filtered one.
        ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0 WHERE KwotaOdsetek <> 0 AND Rozliczony = " & CApp.YesNo.Yes)

        ' Kwota is the absolute Wn-Ma amount of the booking, and KwotaZaplaty is the sum of
        ' payment items linked through IdRozrachunkuWn, with none counting as 0.
        mSqlCmd.Command = "SELECT tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS Kwota, SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) AS KwotaZaplaty, tbRozrachunkiKs.TerminPlatnosci, tbRozrachunkiKs.IdRodzajuOdsetek, tbRozrachunkiKs.Rozliczony"
        mSqlCmd.From = "FROM tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id LEFT OUTER JOIN tbPozycjeRozrachunkowKs ON tbRozrachunkiKs.Id = tbPozycjeRozrachunkowKs.IdRozrachunkuWn"
        mSqlCmd.GroupBy = "GROUP BY tbRozrachunkiKs.Id, tbRozrachunkiKs.Typ, ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa), tbRozrachunkiKs.TerminPlatnosci, tbRozrachunkiKs.IdRodzajuOdsetek, tbRozrachunkiKs.Rozliczony"
        ' Keeps partly paid entries, plus fully paid ones not yet flagged Rozliczony. Amount 100
        ' with 60 paid is kept with 40 remaining; 100 paid with Rozliczony No is kept and marked
        ' settled in the loop; 100 paid and already Rozliczony is dropped, as is any overpaid
        ' entry, so the remainder in the loop is never negative.
        mSqlCmd.Having = "HAVING (SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) < ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) OR ((SUM(ISNULL(tbPozycjeRozrachunkowKs.Kwota, 0)) = ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) AND tbRozrachunkiKs.Rozliczony = " & CApp.YesNo.No & ")"
        mSqlCmd.WhereItems.Add("(tbRozrachunkiKs.Typ = " & CApp.eTypRozrachunku.Wn & ")")
        mSqlCmd.WhereItems.Add("(NOT (tbRozrachunkiKs.IdRodzajuOdsetek IS NULL))")
        ' The filter's account is applied to the tbZapisy columns, so only that account's
        ' settlements are recalculated.
        mFiltrKonta = New CFiltrKonto(mObjFiltr.FiltrKonto.Konto, "tbZapisy.IdKonta", "tbZapisy.IdPozycjiSlownika", "tbZapisy.NrKontaValue")
        mFiltrKonta.UpdateSqlCommand(mSqlCmd)
        ' The progress form is shown before the query runs; it cannot be cancelled.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mObjFrmProgress = New frmProgress
        mObjFrmProgress.ItemProgress = New CProgress(0, "Obliczanie ...", "Postęp")
        mObjFrmProgress.AllowCancel = False
        mObjFrmProgress.Show()
        ' The loop below runs only when rows exist, so mCountAll is never 0 in the percentage.
        mDt = ObjApp.Db.GetDataTable(mSqlCmd)
        mCountAll = mDt.Rows.Count
        ' Reloads the interest kinds before the ItemById lookups below.
        ObjApp.RodzajeOdsetek.FillCollection(True)
        For Each mRow In mDt.Rows
            mCount += 1
            mObjFrmProgress.ItemProgress = New CProgress(mCount / mCountAll * 100, "Obliczanie ... (" & mCount & " z " & mCountAll & ")", "Postęp")
            mIdRozrachunku = mRow.Item("Id")
            ' Remaining unpaid amount: 100 booked with 60 paid gives 40.
            mSuma = mRow.Item("Kwota") - mRow.Item("KwotaZaplaty")
            mTermin = mRow.Item("TerminPlatnosci")
            mObjRodzOds = Nothing
            mObjRodzOds = ObjApp.RodzajeOdsetek.ItemById(mRow.Item("IdRodzajuOdsetek"))
            ' Interest is computed from TerminPlatnosci to lDataNaDzien on the remaining amount
            ' only. An entry with a remainder but no matching interest kind is left unchanged.
            If Not IsNothing(mObjRodzOds) And mSuma > 0 Then
                mSumaOdsetek = mObjRodzOds.GetKwotaOdsetek(mTermin, lDataNaDzien, mSuma)
                Try
                    lCommand = ObjApp.Db.CreateCommand()
                    ' The amount and the date go in as parameters; DataOdsetek stores the date
                    ' part only.
                    lCommand.CommandText = "UPDATE tbRozrachunkiKs SET KwotaOdsetek = @KwotaOdsetek, DataOdsetek = @DataOdsetek WHERE Id = " & mIdRozrachunku
                    lCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KwotaOdsetek", mSumaOdsetek))
                    lCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOdsetek", lDataNaDzien.Date))
                    mRet = ObjApp.Db.ExecuteNonQuerySqlCommand(lCommand)
                    ' On failure, the user chooses: No stops the loop and returns the failure, Yes
                    ' continues, and the failure stays in mRet only until the next row's write
                    ' replaces it.
                    If Not mRet.BResult Then
                        If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek") = MsgBoxResult.No Then
                            mRet = New CRet(False, mRet.Item(0))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    mRet = New CRet(False, ex.Message)
                    If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?" & vbCrLf & ex.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek") = MsgBoxResult.No Then
                        Exit For
                    End If

                Finally
                    lCommand.Dispose()
                    lCommand = Nothing
                End Try

            ElseIf mSuma = 0 And mRow.Item("Rozliczony") = CApp.YesNo.No Then
                ' Entries fully paid but not yet flagged get zero interest and Rozliczony set to
                ' Yes, so the HAVING clause drops them on later runs.
                Try
                    lCommand = ObjApp.Db.CreateCommand()
                    lCommand.CommandText = "UPDATE tbRozrachunkiKs SET KwotaOdsetek = 0, Rozliczony = " & CApp.YesNo.Yes & " WHERE Id = " & mIdRozrachunku
                    mRet = ObjApp.Db.ExecuteNonQuerySqlCommand(lCommand)
                    If Not mRet.BResult Then
                        If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek (RPN)") = MsgBoxResult.No Then
                            mRet = New CRet(False, mRet.Item(0))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    mRet = New CRet(False, ex.Message)
                    If MsgBox("Wystąpił problem podczas obliczania odsetek. Kontynuować ?" & vbCrLf & ex.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Obliczanie odsetek (RPN)") = MsgBoxResult.No Then
                        Exit For
                    End If

                Finally
                    lCommand.Dispose()
                    lCommand = Nothing
                End Try
            End If

        Next
        If Not IsNothing(mObjFrmProgress) Then
            mObjFrmProgress.Close()
        End If

        mObjFrmProgress = Nothing
        ' The grid is reloaded after the progress form closes, so the new interest shows in
        ' KwotaOdsetek and Saldo.
        FillDataGrid()
        Windows.Forms.Cursor.Current = Cursors.Default
        mRow = Nothing
        mDt = Nothing

        Return mRet

    End Function

    ''' <summary>
    ''' Passes only the date part of the chosen value; the CRet from ObliczOdsetki is not used, so
    ''' problems surface only through the message boxes inside it.
    ''' </summary>
    Private Sub fData_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fData.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fData.Close()
                fData = Nothing
                Dim mSDate As CDateTime = e.Item
                ObliczOdsetki(mSDate.Value.Date)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fData = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The dialog is closed and cleared before the report is built from its TypWydruku: Zbiorczy,
    ''' Dokumenty or Konta.
    ''' </summary>
    Private Sub fPrintRozrachunkiKsNalZob_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintRozrachunkiKsNalZob.PVFormEvent
        Dim mObjReport As CBaseReport = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim mObjPrintRNZ As CPrintRozrachunkiKsNalZob = e.Item
                fPrintRozrachunkiKsNalZob.Close()
                fPrintRozrachunkiKsNalZob = Nothing
                Select Case mObjPrintRNZ.TypWydruku
                    Case CPrintRozrachunkiKsNalZob.eTypWydruku.Zbiorczy
                        mObjReport = New CReportRozrachunkiKsNalZobZb(mObjPrintRNZ)
                    Case CPrintRozrachunkiKsNalZob.eTypWydruku.Dokumenty
                        mObjReport = New CReportRozrachunkiKsNalZobDok(mObjPrintRNZ)
                    Case CPrintRozrachunkiKsNalZob.eTypWydruku.Konta
                        mObjReport = New CReportRozrachunkiKsNalZobKonta(mObjPrintRNZ)
                End Select
                mObjReport.SelectionFormula = ""
                Dim mObjFrmReport As New frmBaseReport
                mObjFrmReport.Show()
                mObjFrmReport.SetReport(mObjReport)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintRozrachunkiKsNalZob = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Settles every account in BaseDataView in the order chosen in Kolejnosc. NaleznoscGlowna
    ''' settles principal first and then interest; Odsetki does the reverse. The second pass runs
    ''' only if the first succeeded, and the loop continues after a failing account.
    ''' </summary>
    Private Sub fRozrachunkiRozliczAuto_PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent) Handles fRozrachunkiRozliczAuto.PVFormEvent
        Dim mRet As New CRet
        Dim mObjParams As CRozrachunkiAutoParams = Nothing
        Dim mRetBlad As CRet = Nothing
        Dim mObjKonto As CKonto = Nothing
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        Dim mObjRozrKonta As CBaseRozrachunekKonta = Nothing
        Dim mIndex As Integer = 0
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                mObjParams = e.Item
                fRozrachunkiRozliczAuto.Close()
                fRozrachunkiRozliczAuto = Nothing
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                fProgress = New frmProgress
                fProgress.ItemProgress = New CProgress(0, "Rozliczanie ...", "Postęp")
                fProgress.AllowCancel = True
                fProgress.Show()
                ' The progress percentage and cancel check work as in the older batch: cancelling
                ' skips the account being shown.
                For mIndex = 0 To BaseDataView.Count - 1
                    If Not IsNothing(BaseDataView.Item(mIndex)) Then
                        mObjKonto = New CKonto("", BaseDataView.Item(mIndex)("NrKontaValue"))
                        fProgress.ItemProgress = New CProgress((mIndex + 1) / BaseDataView.Count * 100, "Rozliczanie ... (" & mIndex & " z " & BaseDataView.Count & ")", "Postęp")
                        If fProgress.CancelPresed Then
                            Exit For
                        End If
                        If mObjKonto.Id > 0 Then
                            mObjRozrKonta = New CRozrachunekKontaKs(ObjApp.Db, mObjKonto, mObjFiltr.Okres)
                            ' With a Kolejnosc value outside these three cases, mRet keeps the
                            ' previous account's result.
                            Select Case mObjParams.Kolejnosc
                                Case CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza
                                    mRet = mObjRozrKonta.RozliczAutoKolejno(mObjParams.Kolejnosc)
                                Case CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna
                                    mRet = mObjRozrKonta.RozliczAutoKolejno(CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna)
                                    If mRet.BResult Then mRet = mObjRozrKonta.RozliczAutoKolejno(CBaseRozrachunekKonta.eRodzajPozycji.Odsetki)
                                Case CBaseRozrachunekKonta.eRodzajPozycji.Odsetki
                                    mRet = mObjRozrKonta.RozliczAutoKolejno(CBaseRozrachunekKonta.eRodzajPozycji.Odsetki)
                                    If mRet.BResult Then mRet = mObjRozrKonta.RozliczAutoKolejno(CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna)
                            End Select
                            ' Only the first failing account's result is stored; later failures
                            ' are not shown.
                            If Not mRet.BResult And IsNothing(mRetBlad) Then mRetBlad = mRet
                        End If
                    End If
                Next
                Windows.Forms.Cursor.Current = Cursors.Default
                If Not IsNothing(fProgress) Then
                    fProgress.Close()
                End If
                fProgress = Nothing
                ' The first failing account's result is kept, so it reaches this message even when
                ' later accounts succeed.
                If Not IsNothing(mRetBlad) Then mRet = mRetBlad
                If mRet.BResult = False Then
                    mRet.MessageBox("Automatyczne rozliczanie rozrachunków", MsgBoxStyle.Information)
                End If
                FillDataGrid()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fRozrachunkiRozliczAuto = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Generates and books interest notes for every account in BaseDataView, dated
    ''' ObjApp.DataSystemowa and booked in that month's period. Unlike automatic settlement, the
    ''' loop stops at the first failing account.
    ''' </summary>
    Private Sub fRozrachunkiNotyAuto_PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent) Handles fRozrachunkiNotyAuto.PVFormEvent
        Dim mRet As New CRet
        Dim mObjOkres As COkres = Nothing
        Dim mObjKonto As CKonto = Nothing
        Dim mObjFiltr As CFiltrRozrachunkiKs = Filtr
        Dim mObjRozrKonta As CBaseRozrachunekKonta = Nothing
        Dim mIndex As Integer = 0
        Dim mObjParams As CRozrachunkiNotyAutoParams = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fRozrachunkiNotyAuto.Close()
                fRozrachunkiNotyAuto = Nothing

                ' The dialog is closed before this question, so answering No discards the
                ' parameters and ends the action.
                If MsgBox("Wygenerować i zaksięgować automatycznie noty odsetkowe pod datą " & Format(ObjApp.DataSystemowa, "yyyy-MM-dd") & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Automatyczne generowanie i księgowanie not odsetkowych") = MsgBoxResult.Yes Then
                    mObjParams = e.Item
                    mRet = New CRet
                    ' The period is looked up from the year and month of DataSystemowa; if it is
                    ' missing or closed, nothing is generated.
                    mObjOkres = ObjApp.Okresy(Year(ObjApp.DataSystemowa), Month(ObjApp.DataSystemowa))

                    If IsNothing(mObjOkres) Then
                        MsgBox("Brak okresu księgowego", MsgBoxStyle.Exclamation, "Automatyczne generowanie i księgowanie not odsetkowych")
                        Exit Sub
                    End If

                    If mObjOkres.Status = COkres.StatusOkresu.Zamkniety Then
                        MsgBox("Okres księgowy jest zamknięty!", MsgBoxStyle.Exclamation, "Automatyczne generowanie i księgowanie not odsetkowych")
                        Exit Sub
                    End If

                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(0, "Generowanie i księgowanie not ...", "Postęp")
                    fProgress.AllowCancel = True
                    fProgress.Show()

                    ' Cancel is checked before each account, after its progress update.
                    For mIndex = 0 To BaseDataView.Count - 1
                        If Not IsNothing(BaseDataView.Item(mIndex)) Then
                            mObjKonto = New CKonto("", BaseDataView.Item(mIndex)("NrKontaValue"))
                            fProgress.ItemProgress = New CProgress((mIndex + 1) / BaseDataView.Count * 100, "Generowanie i księgowanie not ... (" & mIndex & " z " & BaseDataView.Count & ")", "Postęp")
                            If fProgress.CancelPresed Then
                                Exit For
                            End If
                            If mObjKonto.Id > 0 Then
                                mObjRozrKonta = New CRozrachunekKontaKs(ObjApp.Db, mObjKonto, mObjFiltr.Okres)
                                ' Each account receives the period, the posting date and the Kwota
                                ' from the dialog's parameters.
                                mRet = mObjRozrKonta.AutoGenerujIKsiegujNoty(mObjOkres, ObjApp.DataSystemowa, mObjParams.Kwota)
                                If Not mRet.BResult Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    Windows.Forms.Cursor.Current = Cursors.Default
                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                    End If
                    fProgress = Nothing
                    ' mRet holds either the failure that stopped the loop or the last account's
                    ' success, so a message appears only after a stop on error.
                    If Not mRet.BResult Then
                        mRet.MessageBox("Automatyczne generowanie i księgowanie not odsetkowych", MsgBoxStyle.Information)
                    End If
                    FillDataGrid()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fRozrachunkiNotyAuto = Nothing
        End Select

    End Sub

#End Region

End Class
