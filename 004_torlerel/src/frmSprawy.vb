''' <summary>
''' Lists cases from tbSprawy for users with the SekretariatSprawy role, one grid row per case, and
''' lets them open, delete and print those cases. The base grid form calls these overrides to get
''' the query, the columns, the toolbar state, the filter and edit forms, and the item behind a row.
''' The current filter (CFiltrSprawy) is read in several places. It decides whether editing is
''' allowed, whether Delete is enabled, what the correspondence-journal reports contain, and which
''' register a new case starts with. After an add or update, the handler below moves the focus back
''' to the saved case.
''' </summary>
Public NotInheritable Class frmSprawy

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SekretariatSprawy)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand

            ' tbOsobySpraw is joined but none of its columns are selected. DISTINCT therefore
            ' collapses the copies of a case that appear when several persons are linked to it.
            ' The INNER JOINs drop any case whose register or contractor row is missing.
            lObjSqlCommand.Command = "SELECT DISTINCT tbSprawy.Id, tbSprawy.OwnerId, tbSprawy.Status, " & _
            "tbSprawy.IdRejestruSpraw, tbSprawy.Nr, tbSprawy.Data, tbSprawy.DataDokumentu, tbSprawy.NrSprawy, tbSprawy.Nazwa, tbSprawy.Tresc, " & _
            "tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Id AS IdKontrahenta"
            lObjSqlCommand.From = "FROM tbSprawy INNER JOIN " & _
            "tbRejestrySpraw ON tbSprawy.IdRejestruSpraw = tbRejestrySpraw.Id INNER JOIN " & _
            "tbPozycjeSlownikow ON tbSprawy.IdKontrahenta = tbPozycjeSlownikow.Id LEFT OUTER JOIN " & _
            "tbOsobySpraw ON tbSprawy.Id = tbOsobySpraw.IdSprawy"
            lObjSqlCommand.OrderBy = "ORDER BY Data, IdRejestruSpraw, Nr"

            Return (lObjSqlCommand)
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        Dim lObjFiltr As CFiltrSprawy = Filtr

        ' Arguments are the bound column, the header, the width, the alignment and the display
        ' format.
        lObjColumns.Add(New CFormDataGridColumn("Data", "Data", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrSprawy", "Nr sprawy", 120, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKontrahenta", "Nazwa kontrahenta", 250, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Opis", 250, HorizontalAlignment.Left, "", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Dziennik korespondencji", "PRINT", "PRINT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Dziennik korespondencji (pełna wersja)", "PRINTFULL", "PRINTFULL", Nothing)
    End Sub


    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrSprawy = Filtr

        ' The base setup runs first so the filter-dependent settings below override it.
        MyBase.PVKlawisze()

        If Not IsNothing(lObjFiltr) Then
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = False
        End If

        ' Delete needs four things: a filter exists, its status criterion is set, that status is
        ' Otwarta, and a row is selected. For example, with the status filter on Otwarta and no
        ' current row (index -1), the button stays disabled.
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Delete, Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.Status.Is And lObjFiltr.Status.Value = CSprawa.eStatus.Otwarta And DtGrid.CurrentRowIndex >= 0))
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrSprawy
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjSprawa As CSprawa
        Dim lObjRet As CRet
        Dim lObjReport As CBaseReportSprawy = Nothing
        Dim lObjFiltr As CFiltrSprawy = Filtr

        Select Case lStrButtonTag
            ' Both print tags build the report from the current filter and clear the selection
            ' formula. They return early so the base handler never receives them.
            Case "PRINT"
                lObjFiltr = Filtr
                lObjReport = New CReportSprawyLst(CType(Filtr, CFiltrSprawy), Nothing)
                lObjReport.SelectionFormula = ""

                Dim frmReport As New frmBaseReport
                ' The report form is shown before the report is attached.
                frmReport.Show()
                frmReport.SetReport(lObjReport)
                Return

            Case "PRINTFULL"
                lObjFiltr = Filtr
                lObjReport = New CReportSprawyFull(CType(Filtr, CFiltrSprawy), Nothing)
                lObjReport.SelectionFormula = ""

                Dim frmReport As New frmBaseReport
                frmReport.Show()
                frmReport.SetReport(lObjReport)
                Return

            Case "DELETE"
                lObjSprawa = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If Not IsNothing(lObjSprawa) Then
                    ' The case's own permission check decides. Only an allowed delete is passed to
                    ' the base handler; otherwise the returned message is shown.
                    lObjRet = lObjSprawa.IsAllow(CBaseDbObject.SecAction.Delete)
                    If lObjRet.BResult Then
                        MyBase.PVButtonClick(lStrButtonTag)
                    Else
                        lObjRet.MessageBox("Usuwanie sprawy", MsgBoxStyle.Information)
                    End If
                End If
                Return
        End Select

        MyBase.PVButtonClick(lStrButtonTag)
    End Sub

    Private Sub frmDokumentyCzynszowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' The title carries the row count after each fill, e.g. "Sprawy (12)".
                Me.Text = "Sprawy (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrSprawy = CType(e.Item, CFiltrSprawy)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, _
                   CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate

                Dim lObjSprawa As CSprawa = CType(e.Item, CSprawa)
                ' The grid is refilled after a save, so the saved case is located again by its Id
                ' to restore the focus.
                SetFocusRow(FindRowInDataView("Id", lObjSprawa.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select

    End Sub


    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmSprawa
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As New CSprawa
        Dim lObjFiltr As CFiltrSprawy = Filtr

        ' A positive tag Id loads an existing case. Otherwise a new case is prepared, and it
        ' inherits the register selected in the filter, if any.
        If lObjTag.Id > 0 Then
            lObjItem.Fill(lObjTag.Id)
        Else
            If lObjFiltr.RejestrSpraw.Is Then lObjItem.RejestrSpraw = New CRejestrSpraw(lObjFiltr.RejestrSpraw.Item.Id)
        End If

        Return lObjItem
    End Function

End Class
