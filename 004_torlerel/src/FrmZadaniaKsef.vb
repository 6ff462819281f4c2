''' <summary>
''' A read-only log grid over the tbZadaniaKsef table, plugged into frmBaseDataGrid through
''' overrides. They supply the access role, the query, the column layout, the detail and filter
''' forms, and a loader that builds a CZadanieKsef by Id. Adding, deleting and editing are switched
''' off in both the context menu and the toolbar. Each grid fill updates the caption with the row
''' count. After an item is added or updated, the handler focuses that item's row by Id.
''' </summary>
Public NotInheritable Class FrmZadaniaKsef
    Inherits frmBaseDataGrid
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.KsefDokumentyKsef)
    End Function


    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjCmd As New CSqlCommand
            ' Id is selected but never shown as a column; the add/update handler below finds rows
            ' by it, so it must stay in the query.
            lObjCmd.Command = "SELECT ZK.Id, ZK.DataRozpoczecia, ZK.DataZakonczenia, ZK.Status, ZK.ResultCode, ZK.UserName, ZK.Action, ZK.ResultMessage"
            lObjCmd.From = "FROM tbZadaniaKsef ZK "
            ' Sorts ascending by start time, so the oldest tasks come first.
            lObjCmd.OrderBy = "ZK.DataRozpoczecia"
            Return lObjCmd
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        ' Each column's first argument must match a field name from the SELECT above, or the
        ' column has no data to show.
        lObjColumns.Add(New CFormDataGridColumn("DataRozpoczecia", "Data rozpoczęcia", 120, HorizontalAlignment.Center, "yyyy-MM-dd HH:mm:ss", True))
        lObjColumns.Add(New CFormDataGridColumn("DataZakonczenia", "Data zkończenia.", 120, HorizontalAlignment.Center, "yyyy-MM-dd HH:mm:ss", True))
        lObjColumns.Add(New CFormDataGridColumn("UserName", "Użytkownik", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Status", "Status", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Action", "Akcja", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("ResultCode", "Rezultat", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("ResultMessage", "Komunikat", 150, HorizontalAlignment.Left, "", True))
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub


    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        Dim lObjFiltr As CFiltrZadaniaKsef = Filtr
        ' Runs after the base call, so Delete and Add stay disabled even if the base enabled them
        ' while preparing the menu.
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, False)
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrZadaniaKsef = Filtr
        MyBase.PVKlawisze()
        ' The base call runs first, so these lines leave editing and the New and Delete buttons
        ' off whatever it set.
        IsEditable = False
        DtGrid.IsEditable = False
        BaseToolStripBtNew.Enabled = False
        BaseToolStripBtDelete.Enabled = False
        BaseToolStripMnuItemDelete.Enabled = False
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)
    End Sub
    Private Sub FrmDokumentyST_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrZadaniaKsef = Filtr
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' Shows the number of rows in the view, for example "(12)" after a fill that
                ' returned twelve tasks.
                Me.Text = "Dziennik komunikacji Ksef (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjDokKsef As CZadanieKsef = e.Item
                ' Looks the row up by the Id column and moves the focus to it, so the saved task
                ' stays in view after the grid refreshes.
                Me.SetFocusRow(Me.FindRowInDataView("Id", lObjDokKsef.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub


    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        ' Returns a new FrmZadanieKsef whatever DbItem is passed.
        Return New FrmZadanieKsef
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New FrmFiltrZadaniaKsef
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' Builds the item from the tag's Id through Fill, using the application's shared Db.
        Dim lObjItem As New CZadanieKsef(MdlMain.ObjApp.Db)
        lObjItem.Fill(lObjTag.Id)
        Return lObjItem
    End Function
End Class
