''' <summary>
''' Shows the current user's view of cases ("MojeSprawy" role), where each grid row is a
''' person-to-case assignment rather than a case. Row Ids come from tbOsobySpraw, and PVGetDbItem
''' and the save handler both work with COsobaSprawy objects. Adding, deleting and printing are
''' blocked here. Filtering is available only to users holding the FiltrMojeSprawy role.
''' </summary>
Public NotInheritable Class frmSprawyUser

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.MojeSprawy)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand

            ' Id is tbOsobySpraw.Id and the case Id is renamed to IdSprawy, so grid lookups by
            ' "Id" find assignments. Because the assignment Id differs per person, DISTINCT does
            ' not merge persons of one case. A case with no persons still yields one row through
            ' the LEFT OUTER JOIN, with a null Id.
            lObjSqlCommand.Command = "SELECT DISTINCT tbOsobySpraw.Id, tbSprawy.Id AS IdSprawy, tbSprawy.OwnerId, tbSprawy.Status, tbSprawy.IdRejestruSpraw, tbSprawy.Nr, tbSprawy.Data, tbSprawy.DataDokumentu, tbSprawy.NrSprawy, tbSprawy.Nazwa, tbSprawy.Tresc, " & _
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

        Dim lObjFiltr As CFiltrSprawyUser = Filtr

        lObjColumns.Add(New CFormDataGridColumn("Data", "Data", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrSprawy", "Nr sprawy", 120, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKontrahenta", "Nazwa kontrahenta", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Opis", 150, HorizontalAlignment.Left, "", True))

        DtGrid.FullRowSelect = True
        ' The grid starts read-only here; PVKlawisze enables editing.
        DtGrid.IsEditable = False
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        ' Unlike the case list, editing is enabled without regard to the filter. Add and Delete
        ' are always disabled.
        IsEditable = True
        DtGrid.IsEditable = True
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Add, False)
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Delete, False)
        ' The Filter button depends on the user holding FiltrMojeSprawy with any role type and any
        ' scope.
        PVSetEnabledToolStripItem(frmBaseDataGrid.eToolStripItemType.Filtr, ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.FiltrMojeSprawy, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrMojeSprawy
    End Function


    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjFiltr As CFiltrSprawyUser = Filtr
        Dim lObjOsobaSprawy As COsobaSprawy = Nothing
        Dim lObjRet As CRet = Nothing

        Select Case lStrButtonTag
            ' PRINT is consumed here without effect, so the base handler never prints from this
            ' list.
            Case "PRINT"
                Return

        End Select

        MyBase.PVButtonClick(lStrButtonTag)
    End Sub

    Private Sub frmSprawyUser_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                Me.Text = "Sprawy (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrSprawyUser = CType(e.Item, CFiltrSprawyUser)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, _
                   CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate

                Dim lObjOsobaSprawy As COsobaSprawy = CType(e.Item, COsobaSprawy)
                ' The saved item is an assignment, so the row is found by the assignment's Id, not
                ' the case's.
                SetFocusRow(FindRowInDataView("Id", lObjOsobaSprawy.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select

    End Sub


    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmSprawaUser
    End Function
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As New COsobaSprawy
        Dim lObjFiltr As CFiltrSprawyUser = Filtr
        ' Only existing assignments are loaded. For a non-positive Id, Nothing is returned, which
        ' matches Add being disabled in PVKlawisze.
        If lObjTag.Id > 0 Then
            lObjItem.Fill(lObjTag.Id)
            Return lObjItem
        Else
            Return Nothing
        End If

    End Function
End Class
