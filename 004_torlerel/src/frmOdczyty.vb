''' <summary>
''' Lists the stored readings from tbOdczyty in a read-only grid, sorted by reading date and then
''' name, for users with the Rozliczenia role. Editing is turned on only while a filter object is
''' present. Opening a row loads a COdczyt by its Id, while a new row gets a blank COdczyt covering
''' the current month and opens in frmOdczyt. After an add or update, the form's event handler moves
''' focus to the affected record.
''' </summary>
Public NotInheritable Class frmOdczyty

	Protected Overrides Function PVGetSecurityRole() As CSecurityRole
		Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Rozliczenia)
	End Function

	Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
		Get
			Return New CSqlCommand("SELECT * FROM tbOdczyty", "", "ORDER BY DataOdczytu, Nazwa")
		End Get
	End Property

	Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
		' The date column is centred and shown as year-month-day. The name column is five times
		' wider.
		lObjColumns.Add(New CFormDataGridColumn("DataOdczytu", "Data odczytu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
		lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa odczytu", 500, HorizontalAlignment.Left, "", True))
		' Rows are selected whole and cannot be edited in place, so changes go through the item
		' form.
		DtGrid.FullRowSelect = True
		DtGrid.IsEditable = False
	End Sub

	Protected Overrides Sub PVKlawisze()
		' The filter is read before the base key logic runs. A set filter enables the form, and a
		' missing one also locks the grid.
		Dim lObjFiltr As CFiltrOdczyty = Me.Filtr
		MyBase.PVKlawisze()
		If IsNothing(lObjFiltr) = False Then    'filtr ustawiony
			IsEditable = True
		Else                                    'filtr nie ustawiony
			IsEditable = False
			DtGrid.IsEditable = False
		End If
	End Sub

	Private Sub frmOdczyty_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
		Dim lObjFiltr As CFiltrOdczyty = Me.Filtr
		Dim r As Integer

		Select Case e.EventType
			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid

			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
				lObjFiltr = e.Item

			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
				' Both add and update events carry the saved COdczyt, and its Id is used to find
				' its row in the current view.
				Dim lObjItem As COdczyt = e.Item
				' ustawienie aktualnego rekordu na dodany/zmieniony element
				'-----------------------------------------------------------
				r = FindRowInDataView("Id", lObjItem.Id)
				SetFocusRow(r)

			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

		End Select

	End Sub


	Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
		Return New frmOdczyt
	End Function

	Protected Overrides Function PVGetFormFiltr() As frmBaseItem
		Return New frmFiltrOdczyty
	End Function

	Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
		' A positive tag Id loads an existing reading. Zero or a negative Id starts a new one.
		Dim lObjOdczyt As New COdczyt

		If lObjTag.Id > 0 Then
			lObjOdczyt.Fill(lObjTag.Id)
		Else
			' A new reading spans the month of the system date, so system day 15 gives DataOd on
			' day 1 and DataDo and DataOdczytu on the month's last day.
			lObjOdczyt.DataOdczytu = CApp.MaxDateOfMonth(ObjApp.DataSystemowa).Date
			lObjOdczyt.DataOd = CApp.MinDateOfMonth(ObjApp.DataSystemowa).Date
			lObjOdczyt.DataDo = CApp.MaxDateOfMonth(ObjApp.DataSystemowa).Date
		End If

		Return lObjOdczyt
	End Function

End Class
