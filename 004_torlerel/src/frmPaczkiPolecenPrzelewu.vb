' Lists transfer-order packages with their bank, status and verification result in a read-only
' grid, and lets the user export, print or change the status of the selected package. The form
' plugs into a base grid form through overrides: the SQL here feeds the grid columns, the toolbar
' items added here are enabled per current row, and their tags are dispatched in PVButtonClick.
' Status changes from both export and the status toggle are saved in a transaction, after which
' the grid is refilled, the same package is refocused and PVKlawisze reapplies the edit flags.
Option Explicit On 

Public NotInheritable Class frmPaczkiPolecenPrzelewu

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Access to the form is governed by the transfer-related security role, checked against the
    ''' application database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Przelewy)
    End Function


    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' The query is passed as three pieces: select list, FROM clause and ORDER BY clause.
            ' Status and StatusWer become text in SQL: Status 0 shows as a draft and any other
            ' value as sent; StatusWer 0 shows as OK and any other value as errors. Because of the
            ' INNER JOIN, a package whose IdBanku matches no bank row is not listed.
            PVSqlCommand = New CSqlCommand( _
             "SELECT tbPaczkiPolecenPrzelewu.Id, " & _
            "tbPaczkiPolecenPrzelewu.Data, " & _
                "tbPaczkiPolecenPrzelewu.Nazwa, " & _
                "tbBanki.Nazwa AS NazwaBanku, " & _
                "CASE tbPaczkiPolecenPrzelewu.Status " & _
                "WHEN 0 THEN 'Wersja robocza' " & _
                "ELSE 'Wysłana' END AS Status, " & _
                "CASE tbPaczkiPolecenPrzelewu.StatusWer " & _
                "WHEN 0 THEN 'Ok' " & _
                "ELSE 'Błędy' END AS StatusWer, " & _
                "tbPaczkiPolecenPrzelewu.Ilosc As Ilosc, " & _
                "tbPaczkiPolecenPrzelewu.Kwota As Kwota ", _
                "FROM  tbPaczkiPolecenPrzelewu INNER JOIN " & _
                "tbBanki ON tbPaczkiPolecenPrzelewu.IdBanku = tbBanki.Id", _
            "ORDER BY tbPaczkiPolecenPrzelewu.Data, tbBanki.Nazwa")
        End Get
    End Property

    ''' <summary>
    ''' The first argument of each column must match a column alias produced by PVSqlCommand. The
    ''' Kwota format separates digit groups with spaces, so 1234567.5 is shown as "1 234 567.50".
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn( _
                "Data", "Data paczki", 100, _
                HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn( _
                "Nazwa", "Nazwa", 50, _
                HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn( _
                "NazwaBanku", "Bank", 250, _
                HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn( _
                "Ilosc", "Ilość", 60, _
                HorizontalAlignment.Right, "0", True))
        lObjColumns.Add(New CFormDataGridColumn( _
                "Kwota", "Kwota", 120, _
                HorizontalAlignment.Right, "### ### ##0.00", True))

        lObjColumns.Add(New CFormDataGridColumn( _
                "StatusWer", "Weryf.", 100, _
                HorizontalAlignment.Center, "", True))

        lObjColumns.Add(New CFormDataGridColumn( _
                "Status", "Status", 250, _
                HorizontalAlignment.Left, "", True))

        ' Full row selection with editing off means changes happen through the package item form
        ' rather than in grid cells.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' The tags PRINTPACZKA, EKSPORT and ZMIENSTATUS are the keys matched in
        ' PVOnBaseMnuStripOpening and PVButtonClick, so renaming one means changing it in all
        ' three places.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczona paczka", "PRINTPACZKA", "PRINTPACZKA", Nothing)

        PVAddToolStripDropDownItem(BaseToolStripExt, "Eksportuj do pliku", "EKSPORT", "EKSPORT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Zmień status", "ZMIENSTATUS", "ZMIENSTATUS", Nothing)
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        ' The handlers for these items fetch the item at DtGrid.CurrentRowIndex, so each item is
        ' enabled only while that index is 0 or more.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPACZKA", (DtGrid.CurrentRowIndex >= 0))

        PVSetEnabledToolStripItem(BaseToolStripExt, "EKSPORT", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripExt, "ZMIENSTATUS", (DtGrid.CurrentRowIndex >= 0))
    End Sub


    ''' <summary>
    ''' Editing is allowed only when a filter object is set; with no filter both the form and the
    ''' grid are made non-editable. It is called again after each status save so the flags are
    ''' reapplied to the refilled grid.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrPaczkiPolecenPrzelewu = Filtr

        MyBase.PVKlawisze()
        If IsNothing(lObjFiltr) Then
            IsEditable = False
            DtGrid.IsEditable = False
        Else
            IsEditable = True
        End If
    End Sub

    ''' <summary>
    ''' Handles this form's own tags and passes any other tag to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lRes As New CRet()
        Dim lSrc As CPaczkaPolecenPrzelewu

        Select Case lStrButtonTag
            Case "EKSPORT"
                Dim lDlg As New SaveFileDialog()

                ' Export asks up to three confirmations in order: verification errors, past-dated
                ' transfers, then an already sent status. Answering No to any of them leaves
                ' before the save dialog is shown.
                lSrc = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If lSrc.StatusWer(False) = CPaczkaPolecenPrzelewu.eStatusWer.Bledy Then
                    If MsgBox("Paczka """ & lSrc.Nazwa & """ zawiera błędy! Czy mimo to chcesz ją wyeksportować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, "Eksport") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                If Not lSrc.WryfikujDatyPrzelewow() Then
                    If MsgBox("Paczka """ & lSrc.Nazwa & """ zawiera polecenia przelewów z datą przeszłą! Czy mimo to chcesz ją wyeksportować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, "Eksport") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                If lSrc.Status = CPaczkaPolecenPrzelewu.eStatus.Wyslana Then
                    If MsgBox("Paczka """ & lSrc.Nazwa & """ ma status ""Wysłana""! Czy mimo to chcesz ją wyeksportować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, "Eksport") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                lDlg.Title = "Eksportowanie paczki poleceń przelewów"
                lDlg.AddExtension = True
                ' Extension and file filter come from the bank's export format, so the offered
                ' file type depends on the package's bank. The default name is the package date as
                ' yyyy-MM-dd, a space and the package name.
                lDlg.DefaultExt = lSrc.Bank.FormatEkspPP.TypPlikuAsString(lSrc.Bank.FormatEkspPP.TypPliku)
                lDlg.Filter = lSrc.Bank.FormatEkspPP.GetSaveFileDlgFilter
                lDlg.FileName = Format(lSrc.Data, "yyyy-MM-dd") & " " & lSrc.Nazwa

                If lDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' On a successful export the user may mark the package as sent; a failed
                    ' export only shows the result message.
                    lRes = lSrc.EksportToFile(lDlg.FileName)
                    If lRes.BResult Then
                        If MsgBox("Eksport zakończony powodzeniem. Czy chcesz oznaczyć paczkę jako ""Wysłana""?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Eksport") = MsgBoxResult.Yes Then

                            ' The new status and its timestamp are saved in a transaction on the
                            ' package. Commit is followed by refilling the grid and refocusing the
                            ' row by Id, because the refill rebuilds the rows. On failure the
                            ' transaction is rolled back and the error is shown.
                            lSrc.Status = CPaczkaPolecenPrzelewu.eStatus.Wyslana
                            lSrc.DataStatusu = Now()
                            lSrc.BeginTrans()
                            lRes = lSrc.Save
                            If lRes.BResult Then
                                lSrc.CommitTrans()
                                FillDataGrid()
                                SetFocusRow(FindRowInDataView("Id", lSrc.Id))
                                PVKlawisze()
                            Else
                                lSrc.RollbackTrans()
                                lRes.MessageBox("Zapisywanie statusu paczki", MsgBoxStyle.Information)
                            End If
                        End If
                    Else
                        lRes.MessageBox("Eksport", MsgBoxStyle.Exclamation)
                    End If
                End If
                lDlg.Dispose()
            Case "ZMIENSTATUS"
                Dim lStatus As CPaczkaPolecenPrzelewu.eStatus
                Dim lSrcNewStatus As CPaczkaPolecenPrzelewu.eStatus

                ' lStatus keeps the original value, so a save happens only if the user confirmed a
                ' change. Draft flips to sent and sent flips to draft; any other status value is
                ' left unchanged.
                lSrc = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                lStatus = lSrc.Status
                lSrcNewStatus = lSrc.Status

                Select Case lSrc.Status
                    Case CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
                        If MsgBox("Zmienić status paczki na """ & lSrc.StatusAsText(CPaczkaPolecenPrzelewu.eStatus.Wyslana) & """?", _
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana statusu") = MsgBoxResult.Yes Then
                            lSrcNewStatus = CPaczkaPolecenPrzelewu.eStatus.Wyslana
                        End If

                    Case CPaczkaPolecenPrzelewu.eStatus.Wyslana
                        If MsgBox("Zmienić status paczki na """ & lSrc.StatusAsText(CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza) & """?", _
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana statusu") = MsgBoxResult.Yes Then
                            lSrcNewStatus = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza
                        End If

                End Select
                ' Same save, commit or rollback, refill and refocus sequence as after export.
                If lStatus <> lSrcNewStatus Then
                    lSrc.Status = lSrcNewStatus
                    lSrc.DataStatusu = Now()
                    lSrc.BeginTrans()
                    lRes = lSrc.Save
                    If lRes.BResult Then
                        lSrc.CommitTrans()
                        FillDataGrid()
                        SetFocusRow(FindRowInDataView("Id", lSrc.Id))
                        PVKlawisze()
                    Else
                        lSrc.RollbackTrans()
                        lRes.MessageBox("Zapisywanie statusu paczki", MsgBoxStyle.Information)
                    End If
                End If

            Case "PRINTPACZKA"

                lSrc = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                ' The report gets both the current filter and the selected package; the report
                ' form is shown first and then given the report.
                If Not IsNothing(lSrc) Then
                    Dim lObjReport As CBaseReport
                    Dim lFrm As New frmBaseReport()

                    lObjReport = New CReportPaczPolPrzel(Filtr, lSrc)

                    lFrm.Show()
                    lFrm.SetReport(lObjReport)
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' After a package is added or updated its row is refocused by Id. The other listed event types
    ''' trigger no action here.
    ''' </summary>
    Private Sub frmRozliczenia_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrPaczkiPolecenPrzelewu = CType(e.Item, CFiltrPaczkiPolecenPrzelewu)

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lSrc As CPaczkaPolecenPrzelewu

                lSrc = CType(e.Item, CPaczkaPolecenPrzelewu)
                SetFocusRow(FindRowInDataView("Id", lSrc.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select

    End Sub

    ''' <summary>
    ''' The same package item form is returned whatever DbItem is passed.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmPaczkaPolecenPrzelewu()
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrPaczkiPolecenPrzelewu()
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lSrcItem As New CPaczkaPolecenPrzelewu()

        ' An Id above zero loads an existing package; otherwise an empty new package is returned,
        ' as used when adding.
        If lObjTag.Id > 0 Then
            lSrcItem.Fill(lObjTag.Id)
        End If
        PVGetDbItem = lSrcItem
    End Function


End Class
