' Shows one account's ledger entries from V_ZAPISY_KONT as a read-only grid, with the filter's
' grouping type (Dokumenty, Zapisy or Okresy) deciding the query, the columns, which report prints
' and whether a row can open a document. After each grid fill, the status bar gets opening
' figures, turnover, cumulative turnover and balance, worked out either for the filter's period
' range or for its date range. On each key or mouse release, the KwotaWn/KwotaMa amounts of the
' current and selected rows are summed into a second strip, which replaces the status bar while
' more than one row is selected. The print and settlement menu items are added once and then
' enabled from the account's flags and the filter each time the menu opens.
Imports System.Windows.Forms

Public NotInheritable Class frmKartotekaKonta

    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Rebuilt on every FillSumy call from the filter's account and period range, so it always
    ''' matches the last grid fill.
    ''' </summary>
    Private mvarInfoKonta As CInfoKonta

    ''' <summary>
    ''' Access to this form is checked against the KartotekaKonta role value on the application
    ''' database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.KartotekaKonta)

    End Function

    ''' <summary>
    ''' Each grouping reads the same view in a different shape. Dokumenty groups by every document
    ''' column and sums the amounts, giving one row per document even when a document has several
    ''' entries on this account. Zapisy takes every view column, one row per entry. Okresy sums per
    ''' period and register. A grouping value outside these three leaves the command parts unset.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand
            Dim lobjFiltr As CFiltrKartotekaKonta = Filtr

            Select Case lobjFiltr.TypGrupowania
                Case CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
                    lObjSqlCommand.Command = "SELECT IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa "
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT"
                    lObjSqlCommand.GroupBy = "GROUP BY IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status "
                    lObjSqlCommand.OrderBy = "ORDER BY RokMiesiac, DataDokumentu, IdRejestru, NrKolejny, Ksiegi, IdDokumentu"
                Case CFiltrKartotekaKonta.eTypGrupowania.Zapisy
                    lObjSqlCommand.Command = "SELECT * "
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT"
                    lObjSqlCommand.OrderBy = "ORDER BY RokMiesiac, DataDokumentu, IdRejestru, NrKolejny, Ksiegi, IdDokumentu"
                Case CFiltrKartotekaKonta.eTypGrupowania.Okresy
                    lObjSqlCommand.Command = "SELECT IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa "
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT"
                    lObjSqlCommand.GroupBy = "GROUP BY IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru "
                    lObjSqlCommand.OrderBy = "ORDER BY IdOkresu, RokMiesiac, IdRejestru"
            End Select


            ' Reading this property also retitles the window, so the caption follows whichever
            ' account the current filter holds; it needs FiltrKonto.Konto to be set.
            Me.Text = "Kartoteka konta (" & lobjFiltr.FiltrKonto.Konto.NrKonta & "   " & lobjFiltr.FiltrKonto.Konto.Nazwa & ")"


            Return lObjSqlCommand

        End Get
    End Property

    ''' <summary>
    ''' Every column name must exist in the SELECT of the same grouping. Opis and KontaP come only
    ''' through the SELECT * of Zapisy, and Okresy has no Status or document columns, so those
    ''' columns appear only in the other branches.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lobjFiltr As CFiltrKartotekaKonta = Filtr
        Select Case lobjFiltr.TypGrupowania
            Case CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
                lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NazwaRejestru", "Nazwa rejestru", 100, HorizontalAlignment.Left, "", True))
            Case CFiltrKartotekaKonta.eTypGrupowania.Zapisy
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
                lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("Opis", "Opis", 200, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NazwaRejestru", "Nazwa rejestru", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("KontaP", "Konto przeciwstawne", 100, HorizontalAlignment.Left, "", True))

            Case CFiltrKartotekaKonta.eTypGrupowania.Okresy
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NazwaRejestru", "Nazwa rejestru", 380, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        End Select

        ' Rows are whole-row selected and cannot be edited or re-sorted, so the grid keeps the
        ' order set by the query's ORDER BY.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
        DtGrid.AllowSorting = False
        ' The sums strip starts hidden; FillZaznaczone shows it only when more than one row is
        ' selected.
        StStripSuma.Visible = False

    End Sub

    ''' <summary>
    ''' The tags given here (PRINT, ANALODDO, PRINTRK, ROZRACH) are the ones PVButtonClick
    ''' dispatches on and PVOnBaseMnuStripOpening enables, so the three places must be changed
    ''' together.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()

        MyBase.PVSetToolStripMenus()

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Z podziałem na analityki", "ANALODDO", "ANALODDO", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Raport kasowy", "PRINTRK", "PRINTRK", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Rozrachunki", "ROZRACH", "ROZRACH", Nothing)

    End Sub


    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        Dim lObjFiltr As CFiltrKartotekaKonta = Filtr
        ' ANALODDO is offered only for a non-analytic account. PRINTRK needs a date-range filter,
        ' Dokumenty grouping and an account number starting with "10": "101" enables it, while
        ' "201" does not. ROZRACH needs a settlement account, and PVButtonClick checks more
        ' conditions after that.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "ANALODDO", Not lObjFiltr.FiltrKonto.Konto.Analityczne)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTRK", lObjFiltr.FiltrDataOdDo.Is And (lObjFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Dokumenty) And Strings.Left(lObjFiltr.FiltrKonto.Konto.NrKonta, 2) = "10")
        PVSetEnabledToolStripItem(Me.BaseToolStripExt, "ROZRACH", lObjFiltr.FiltrKonto.Konto.Rozrachunkowe)

    End Sub
    ''' <summary>
    ''' Add and Delete are always off here. Open needs update rights on accounting documents and a
    ''' current row, and PVButtonClick checks the same right again.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lobjFiltr As CFiltrKartotekaKonta = Filtr
        MyBase.PVKlawisze()
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)
        PVSetEnabledToolStripItem(eToolStripItemType.Open, ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) And (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, False)
    End Sub

    ''' <summary>
    ''' The filter dialog supplies the CFiltrKartotekaKonta that every method here reads through
    ''' Filtr.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem

        Return New frmFiltrKartotekaKonta

    End Function

    ''' <summary>
    ''' A period filter takes precedence over a date filter. If neither is set, the status bar
    ''' labels keep whatever they showed before.
    ''' </summary>
    Private Sub FillSumy()
        Dim lObjFiltr As CFiltrKartotekaKonta = Filtr

        mvarInfoKonta = New CInfoKonta(lObjFiltr.FiltrKonto.Konto, lObjFiltr.FiltrOkres.OkresOd, lObjFiltr.FiltrOkres.OkresDo)

        If lObjFiltr.FiltrOkres.Is Then


            ' Subtracting one from RokMiesiac names the preceding month only when the month is
            ' above 1. For the first month the value would end in 00, so that case is labelled as
            ' the opening balance instead.
            If mvarInfoKonta.OkresOd.Miesiac > 1 Then
                StBarPnlBo.Text = "BO + obroty do " & Format((mvarInfoKonta.OkresOd.RokMiesiac - 1), "0000/00") & ": "
            Else
                StBarPnlBo.Text = "Bilans otwarcia: "
            End If

            StBarPnlBoWn.Text = Format(mvarInfoKonta.Bo(False).KwotaWn, "### ### ##0.00")
            StBarPnlBoMa.Text = Format(mvarInfoKonta.Bo(False).KwotaMa, "### ### ##0.00")

            StBarPnlObrotyWn.Text = Format(mvarInfoKonta.Obroty(False).KwotaWn, "### ### ##0.00")
            StBarPnlObrotyMa.Text = Format(mvarInfoKonta.Obroty(False).KwotaMa, "### ### ##0.00")

            ' Cumulative turnover is opening plus turnover on each side: Bo 100/40 and Obroty
            ' 30/50 give 130/90.
            StBarPnlObrNarWn.Text = Format(mvarInfoKonta.Obroty(False).KwotaWn + mvarInfoKonta.Bo(False).KwotaWn, "### ### ##0.00")
            StBarPnlObrNarMa.Text = Format(mvarInfoKonta.Obroty(False).KwotaMa + mvarInfoKonta.Bo(False).KwotaMa, "### ### ##0.00")


            StBarPnlSaldoWn.Text = Format(mvarInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaWn, "### ### ##0.00")
            StBarPnlSaldoMa.Text = Format(mvarInfoKonta.Saldo(CWnMa.eStrona.Default).KwotaMa, "### ### ##0.00")

        ElseIf lObjFiltr.FiltrDataOdDo.Is Then

            ' Opening figures are taken up to the day before DataOd, so entries dated DataOd fall
            ' into the range turnover and are not counted twice.
            StBarPnlBo.Text = "Saldo początkowe: "
            Dim lObjObrotyNaDoDnia As CWnMa = mvarInfoKonta.ObrotyNaDzien(DateAdd(DateInterval.Day, -1, lObjFiltr.FiltrDataOdDo.DataOd))
            Dim lObjObrotyOdDo As CWnMa = mvarInfoKonta.ObrotyOdDo(lObjFiltr.FiltrDataOdDo.DataOd, lObjFiltr.FiltrDataOdDo.DataDo)

            StBarPnlBoWn.Text = Format(lObjObrotyNaDoDnia.Saldo(CWnMa.eStrona.Default).KwotaWn, "### ### ##0.00")
            StBarPnlBoMa.Text = Format(lObjObrotyNaDoDnia.Saldo(CWnMa.eStrona.Default).KwotaMa, "### ### ##0.00")

            StBarPnlObrotyWn.Text = Format(lObjObrotyOdDo.KwotaWn, "### ### ##0.00")
            StBarPnlObrotyMa.Text = Format(lObjObrotyOdDo.KwotaMa, "### ### ##0.00")

            ' The cumulative figures add the raw turnover up to the day before to the range
            ' turnover, not the balance shown as the opening figure. The closing balance is then
            ' derived from that sum.
            Dim lObjSaldo As New CWnMa()
            lObjSaldo.KwotaWn = lObjObrotyNaDoDnia.KwotaWn + lObjObrotyOdDo.KwotaWn
            lObjSaldo.KwotaMa = lObjObrotyNaDoDnia.KwotaMa + lObjObrotyOdDo.KwotaMa

            StBarPnlObrNarWn.Text = Format(lObjSaldo.KwotaWn, "### ### ##0.00")
            StBarPnlObrNarMa.Text = Format(lObjSaldo.KwotaMa, "### ### ##0.00")

            StBarPnlSaldoWn.Text = Format(lObjSaldo.Saldo(CWnMa.eStrona.Default).KwotaWn, "### ### ##0.00")
            StBarPnlSaldoMa.Text = Format(lObjSaldo.Saldo(CWnMa.eStrona.Default).KwotaMa, "### ### ##0.00")

        End If

    End Sub

    ''' <summary>
    ''' Adds up KwotaWn and KwotaMa for the current row plus every selected row. lIntResult records
    ''' the current row so that it is not added a second time when it is also in the selection.
    ''' Example: current row 5 with rows 2 and 5 selected sums rows 5 and 2 once each.
    ''' </summary>
    Private Sub FillZaznaczone()
        Dim lColIndexes As ArrayList
        Dim lIntIndex As Integer

        Dim lDecKwotaWn As Decimal = 0
        Dim lDecKwotaMa As Decimal = 0
        Dim lObjWnMa As CWnMa
        Dim lIntResult As Integer = 0

        If (DtGrid.CurrentRowIndex >= 0) Then
            lIntResult = DtGrid.CurrentRowIndex
            lDecKwotaWn += Me.BaseDataView(lIntResult).Item("KwotaWn")
            lDecKwotaMa += Me.BaseDataView(lIntResult).Item("KwotaMa")
        End If

        lColIndexes = DtGrid.PVGetSelectedRows()

        If (lColIndexes.Count > 0) Then
            For Each lIntIndex In lColIndexes
                If (lIntResult <> lIntIndex) Then
                    If (Not IsNothing(Me.BaseDataView.Item(lIntIndex))) Then
                        lDecKwotaWn += Me.BaseDataView(lIntIndex).Item("KwotaWn")
                        lDecKwotaMa += Me.BaseDataView(lIntIndex).Item("KwotaMa")
                    End If
                End If
            Next
        End If

        ' With two or more selected rows the sums strip replaces the status bar, and the bottom
        ' panel is resized to the height of whichever strip is visible.
        If lColIndexes.Count > 1 Then
            StBar.Visible = False
            StStripSuma.Visible = True
            PnlBottomControls.Height = StStripSuma.Height
        Else
            StBar.Visible = True
            StStripSuma.Visible = False
            PnlBottomControls.Height = StBar.Height
        End If

        ' Trim removes the leading spaces that the pattern's literal spaces leave on short
        ' amounts; the FillSumy panels are not trimmed.
        StStripSumaObrWn.Text = Trim(Format(lDecKwotaWn, "### ### ##0.00"))
        StStripSumaObrMa.Text = Trim(Format(lDecKwotaMa, "### ### ##0.00"))

        lObjWnMa = New CWnMa(lDecKwotaWn, lDecKwotaMa)
        StStripSumaSaldoWn.Text = Trim(Format(lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn, "### ### ##0.00"))
        StStripSumaSaldoMa.Text = Trim(Format(lObjWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa, "### ### ##0.00"))

    End Sub

    ''' <summary>
    ''' A refill rebuilds the account totals and returns focus to the grid. Key and mouse releases
    ''' only recompute the selection sums, because those are what change the selection.
    ''' </summary>
    Private Sub frmKartotekaKonta_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                Me.FillSumy()
                DtGrid.Focus()
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.KeyUp
                Me.FillZaznaczone()
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.MouseUp
                Me.FillZaznaczone()
        End Select

    End Sub

    ''' <summary>
    ''' OPEN only acts for Dokumenty and Zapisy, where a row carries IdDokumentu. For Okresy nothing
    ''' happens. Without rights the user gets a message instead.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjReport As CBaseReport
        Dim lObjFiltr As CFiltrKartotekaKonta
        Dim lObjKonto As CKonto
        Dim lObjRozrachunek As CRozrachunekKontaKs

        Select Case lStrButtonTag
            Case "OPEN"

                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then

                    If (DtGrid.CurrentRowIndex >= 0) Then
                        lObjFiltr = Filtr
                        Select Case lObjFiltr.TypGrupowania
                            Case CFiltrKartotekaKonta.eTypGrupowania.Dokumenty, _
                            CFiltrKartotekaKonta.eTypGrupowania.Zapisy
                                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                                Dim lObjItem As CDokumentKsiegowy = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                                If (Not IsNothing(lObjItem)) Then

                                    ' Each OPEN creates a new document form. After it is shown,
                                    ' FindPozycjaKonto moves to the line for this account. The
                                    ' cast relies on PVGetFormDbItem returning
                                    ' frmDokumentKsiegowy.
                                    FrmDbItem = PVGetFormDbItem()
                                    FrmDbItem.Item = lObjItem
                                    FrmDbItem.Show()
                                    FrmDbItem.PVSetFocus("")
                                    CType(FrmDbItem, frmDokumentKsiegowy).FindPozycjaKonto(lObjFiltr.FiltrKonto.Konto.NrKonta)

                                End If
                                System.Windows.Forms.Cursor.Current = Cursors.Default
                        End Select
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If


            ' Each grouping has its own report class, all built from the same filter with an empty
            ' selection formula. The report window is shown before the report is attached.
            Case "PRINT"
                Dim lFrmReport As frmBaseReport
                lObjFiltr = Filtr
                Select Case lObjFiltr.TypGrupowania
                    Case CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
                        lObjReport = New CReportKartotekaKontaD(Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport()
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case CFiltrKartotekaKonta.eTypGrupowania.Zapisy
                        lObjReport = New CReportKartotekaKontaZ(Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport()
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case CFiltrKartotekaKonta.eTypGrupowania.Okresy
                        lObjReport = New CReportKartotekaKontaO(Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport()
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                End Select

            Case "ANALODDO"
                Dim lFrmReport As frmBaseReport
                lObjFiltr = Filtr
                lObjReport = New CReportKartotekaKontaAnalOdDo(Filtr)
                lObjReport.SelectionFormula = ""
                lFrmReport = New frmBaseReport()
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)


            Case "PRINTRK"
                Dim lFrmReport As frmBaseReport
                lObjFiltr = Filtr
                lObjReport = New CReportKartotekaKontaRk(Filtr)
                lObjReport.SelectionFormula = ""
                lFrmReport = New frmBaseReport()
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)


            Case "ROZRACH"
                ' A fresh account is looked up by NrKontaValue rather than using the filter's
                ' object. The settlements window opens only if that lookup finds an Id above zero
                ' and the account is both settlement and analytic; otherwise the click does
                ' nothing. The settlement is built for the last period in ObjApp.Okresy.
                lObjKonto = New CKonto("", CType(Filtr, CFiltrKartotekaKonta).FiltrKonto.Konto.NrKontaValue)
                If (lObjKonto.Id > 0 And lObjKonto.Rozrachunkowe And lObjKonto.Analityczne) Then
                    lObjRozrachunek = New CRozrachunekKontaKs(ObjApp.Db, lObjKonto, ObjApp.Okresy.LastItem)
                    fRozrachunkiKonta = New frmRozrachunkiKonta()
                    fRozrachunkiKonta.Item = lObjRozrachunek
                    fRozrachunkiKonta.Show()
                    fRozrachunkiKonta.PVSetFocus("DEFAULT")
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing for Okresy grouping or a missing row. Otherwise it loads the document by the
    ''' row's IdDokumentu, which both the Dokumenty and Zapisy queries select.
    ''' </summary>
    Protected Overrides Function GetDbItemAtRow(ByVal lIntRowIndex As Integer) As CBaseDbObject

        Dim lObjItem As CDokumentKsiegowy = Nothing
        Dim lObjFiltr As CFiltrKartotekaKonta = Filtr

        If (lObjFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Dokumenty Or lObjFiltr.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Zapisy) Then
            If (Not IsNothing(BaseDataView(lIntRowIndex))) Then
                lObjItem = New CDokumentKsiegowy(CInt(BaseDataView(lIntRowIndex)("IdDokumentu")))
            End If
        End If

        Return lObjItem
    End Function

    ''' <summary>
    ''' Holds the most recently opened settlements window and is replaced on each ROZRACH click.
    ''' </summary>
    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    ''' <summary>
    ''' The DbItem argument is ignored, and a new accounting-document form is always returned, which
    ''' the cast in the OPEN branch depends on.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentKsiegowy
    End Function
End Class
