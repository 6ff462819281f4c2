''' <summary>
''' Shows the documents recorded for fixed assets in a read-only grid, and supplies the query,
''' columns, menu items and click handling to its base grid form through overrides. New menu items
''' carry a tag built from a document type Id, and PVButtonClick turns that tag back into a document
''' type. Creating a document depends on the filter holding a fixed asset. The new document is bound
''' to that asset, stamped with the user's configured period and system date, and opened in an edit
''' form chosen by the document type's role. PVGetFormDbItem picks from the same family of forms for
''' an existing row, and the event handler refocuses a row after it is saved.
''' </summary>
Public NotInheritable Class FrmDokumentySrodkaTrwalego

	Public Sub New()

		MyBase.New()

		'To wywołanie jest wymagane przez projektanta.
		InitializeComponent()

	End Sub

	Protected Overrides Function PVGetSecurityRole() As CSecurityRole

		' Access is governed by the fixed-assets role, read from the application database.
		Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STSrodkiTrwale)

	End Function

	Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lCSqlCommand As New CSqlCommand
            ' Status is K when Ksiegi is 1 and B for any other value, NULL included, since CASE
            ' falls through to ELSE. Id is selected so that FindRowInDataView can locate a row
            ' again after a save.
            lCSqlCommand.Command = "" _
            & "SELECT DST.Id, CASE DST.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status," _
            & " DST.DataDokumentu, DST.NrDokumentu," _
            & " PS.Nazwa AS NazwaDostawcy," _
            & " ST.Nazwa AS NazwaSrodkaTrwalego," _
            & " MAST.Nazwa AS NazwaMetodyAmortyzacji," _
            & " DST.Tresc, DST.WrDokumentu"

            ' The inner joins drop any document whose asset, supplier dictionary entry, document
            ' type or amortization method row is missing. The document type is joined only to
            ' order rows by its Sort column.
            lCSqlCommand.From = "" _
             & "FROM tbDokumentyST DST" _
             & " INNER JOIN tbSrodkiTrwale ST ON ST.Id = DST.IdSrodkaTrwalego" _
             & " INNER JOIN tbPozycjeSlownikow PS ON ST.IdDostawcy = PS.Id" _
             & " INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id" _
             & " INNER JOIN tbMetodyAmortyzacjiST MAST ON MAST.Id = ST.IdMetodyAmortyzacji"
            ' Documents with the same Ksiegi value and date follow the Sort order of their
            ' document type.
            lCSqlCommand.OrderBy = "" _
             & "ORDER BY DST.Ksiegi, DST.DataDokumentu, RDST.Sort"

            Return lCSqlCommand

        End Get
    End Property

	Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

		' Column names must match the aliases in PVSqlCommand. Status and Id are selected but are
		' not shown as columns.
		lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
		lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 150, HorizontalAlignment.Left, "", True))
		lObjColumns.Add(New CFormDataGridColumn("NazwaSrodkaTrwalego", "Nazwa ST", 150, HorizontalAlignment.Left, "", True))
		lObjColumns.Add(New CFormDataGridColumn("NazwaMetodyAmortyzacji", "Metoda amort.", 100, HorizontalAlignment.Left, "", True))
		lObjColumns.Add(New CFormDataGridColumn("NazwaDostawcy", "Dostawca / wytwórca", 200, HorizontalAlignment.Left, "", True))
		lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))
		lObjColumns.Add(New CFormDataGridColumn("WrDokumentu", "Kwota", 120, HorizontalAlignment.Right, "### ### ##0.00", True))

		' The grid only selects whole rows and cannot be edited; changes go through the separate
		' document forms.
		DtGrid.FullRowSelect = True
		DtGrid.IsEditable = False

	End Sub

	Protected Overrides Sub PVSetToolStripMenus()
		Dim lObjRodzDokST As CRodzajDokumentuST

		' The base items are built first, so the items added below are appended to its New and
		' Print menus.
		MyBase.PVSetToolStripMenus()

		'Uzupełnnie menu "Nowy"
		ObjApp.RodzajeDokumentowST.FillCollection(True)

		' The document type collection is refilled just before this loop, so the New menu lists
		' the types as they are when the menus are set.
		For Each lObjRodzDokST In ObjApp.RodzajeDokumentowST
			' BO and OT types are left out, so those documents can be opened from this form but
			' not created here.
			If Not lObjRodzDokST.Rola = CRodzajDokumentuST.eRola.BO And Not lObjRodzDokST.Rola = CRodzajDokumentuST.eRola.OT Then
				' The tag is NEW followed by the type Id, for example NEW12, which PVButtonClick
				' splits back into the prefix and the Id 12.
				PVAddToolStripDropDownItem(BaseToolStripNew, lObjRodzDokST.Symbol & " " & lObjRodzDokST.Nazwa, "NEW" & lObjRodzDokST.Id, "", Nothing)
			End If
		Next

		'Uzupełnienie menu drukuj
		PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
		PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
		PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)

	End Sub

	Protected Overrides Sub PVOnBaseMnuStripOpening(lObjMenuStrip As ContextMenuStrip)

		MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

		Dim lObjFiltr As CFiltrDokumentyST = Filtr

		' Delete and both print items are enabled only while a grid row is current, because
		' CurrentRowIndex is negative when no row is current.
		PVSetEnabledToolStripItem(eToolStripItemType.Delete, DtGrid.CurrentRowIndex >= 0)

		PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENT", DtGrid.CurrentRowIndex >= 0)
		PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTY", DtGrid.CurrentRowIndex >= 0)

	End Sub

	Protected Overrides Sub PVKlawisze()
		Dim lObjFiltr As CFiltrDokumentyST = Filtr

		' Base key handling runs first, so the enable states set below override it.
		MyBase.PVKlawisze()

		' Without a filter, both the form and the grid are made read-only.
		If Not IsNothing(lObjFiltr) Then
			Me.IsEditable = True
		Else
			Me.IsEditable = False
			DtGrid.IsEditable = False
		End If

		' Delete also requires a current row.
		If Not IsNothing(lObjFiltr) Then
			BaseToolStripBtDelete.Enabled = DtGrid.CurrentRowIndex >= 0
			BaseToolStripMnuItemDelete.Enabled = DtGrid.CurrentRowIndex >= 0
		Else
			BaseToolStripBtDelete.Enabled = False
			BaseToolStripMnuItemDelete.Enabled = False
		End If

		' Filter commands are disabled in every case, so the filter cannot be changed from this
		' toolbar.
		BaseToolStripBtFiltr.Enabled = False
		BaseToolStripMnuItemFiltr.Enabled = False

	End Sub

	Private Sub FrmDokumentyST_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
		Dim lObjFiltr As CFiltrDokumentyST = Filtr
		Select Case e.EventType
			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
				' The title reads the asset name from the filter, so it relies on Filtr and its
				' SrodekTrwaly.Item being set when the grid is filled.
				Me.Text = "Dokumenty środka trwałego (" & DirectCast(lObjFiltr.SrodekTrwaly.Item, CSrodekTrwaly).Nazwa & ")"

			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
				lObjFiltr = e.Item

			' After a save, the Id of the new or changed document is looked up in the refreshed
			' view and that row is focused.
			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
				Dim lObjDokST As CDokumentST = e.Item
				SetFocusRow(FindRowInDataView("Id", lObjDokST.Id))

			Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

		End Select
	End Sub

	''' <summary>
	''' Returns Nothing when no row is current, when the document is unsaved (Id 0 or less), or when
	''' its role has no form here, such as K_AM_POD or K_WP_POD.
	''' </summary>
	Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem

		If DtGrid.CurrentRowIndex >= 0 Then
			Dim lObjDokST As CDokumentST = GetDbItemAtRow(DtGrid.CurrentRowIndex)

			If lObjDokST.Id > 0 Then
				Select Case lObjDokST.RodzajDokumentuST.Rola
					Case CRodzajDokumentuST.eRola.BO
						Return New FrmDokumentSTBO
					Case CRodzajDokumentuST.eRola.OT
						Return New FrmDokumentSTOT
					Case CRodzajDokumentuST.eRola.AM_POD
						Return New FrmDokumentSTAM
					Case CRodzajDokumentuST.eRola.MT
						Return New FrmDokumentSTMT
					Case CRodzajDokumentuST.eRola.LT
						Return New FrmDokumentSTLT
					Case CRodzajDokumentuST.eRola.PT
						Return New FrmDokumentSTPT
				End Select
			End If
		End If

		Return Nothing

	End Function

	Protected Overrides Function PVGetFormFiltr() As frmBaseItem

		Return New FrmFiltrDokumentyST

	End Function

	''' <summary>
	''' Builds a fresh document and loads it by the Id carried in the tag.
	''' </summary>
	Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
		Dim lObjDokST As New CDokumentST(ObjApp.Db)

		lObjDokST.Fill(lObjTag.Id)

		Return lObjDokST

	End Function


	''' <summary>
	''' Dispatches on the first three characters of the tag, so "NEW12" gives the prefix NEW and the
	''' type Id 12. Every other tag, including the two print tags, is matched whole in the Else
	''' branch, and unknown tags go to the base handler.
	''' </summary>
	Protected Overrides Sub PVButtonClick(lStrButtonTag As String)

		Dim lObjDokST As CDokumentST = Nothing
		Dim lObjSrodekTrwaly As CSrodekTrwaly
		Select Case Strings.Left(lStrButtonTag, 3)

			Case "NEW"
				' Creation is refused unless the user's role explicitly allows adding.
				If PVGetUserSecurityRole().AllowAdd <> CApp.YesNo.Yes Then
					MsgBox("Brak wystarczających uprawnień.")
					Exit Sub
				End If
				' A tag with a non-numeric suffix, such as a bare NEW, does nothing.
				If IsNumeric(Mid(lStrButtonTag, 4)) Then
					' A current row is required, although the new document takes its asset from
					' the filter and not from the row.
					If DtGrid.CurrentRowIndex < 0 Then
						MsgBox("Nie zaznaczono pozycji!")
						Exit Sub
					End If

					Dim lObjRodzDokST As New CRodzajDokumentuST(ObjApp.Db)
					lObjRodzDokST.Fill(CLng(Mid(lStrButtonTag, 4)))

					'Nowy dokument ST
					lObjSrodekTrwaly = DirectCast(DirectCast(Filtr, CFiltrDokumentyST).SrodekTrwaly.Item, CSrodekTrwaly)

					' Documents can be created only for an asset whose Likwidacja flag is No.
					If lObjSrodekTrwaly.Likwidacja = CApp.YesNo.No Then

						' Only the date parts are compared, so a new document may share the last
						' document's day but not come before it. For example, a system date one
						' day earlier than the last document stops creation.
						If lObjSrodekTrwaly.DataOstatniegoDokumentu.Date > ObjApp.CurrentUser.Config.DataSystemowa.Date Then
							MsgBox("Data bieżąca data musi być późniejsza niż data ostatniego dokumentu!")
							Exit Sub
						End If

						' MT, PT, AM_POD and LT each start a document with the same defaults; they
						' differ only in the form that opens.
						Select Case lObjRodzDokST.Rola
							Case CRodzajDokumentuST.eRola.MT
								lObjDokST = New CDokumentST(ObjApp.Db)
								lObjDokST.RodzajDokumentuST = lObjRodzDokST
								lObjDokST.Okres = ObjApp.CurrentUser.Config.Okres
								lObjDokST.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.SrodekTrwaly = lObjSrodekTrwaly

								FrmDbItem = New FrmDokumentSTMT

							Case CRodzajDokumentuST.eRola.PT
								lObjDokST = New CDokumentST(ObjApp.Db)
								lObjDokST.RodzajDokumentuST = lObjRodzDokST
								lObjDokST.Okres = ObjApp.CurrentUser.Config.Okres
								lObjDokST.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.SrodekTrwaly = lObjSrodekTrwaly

								FrmDbItem = New FrmDokumentSTPT

							Case CRodzajDokumentuST.eRola.AM_POD
								lObjDokST = New CDokumentST(ObjApp.Db)
								lObjDokST.RodzajDokumentuST = lObjRodzDokST
								lObjDokST.Okres = ObjApp.CurrentUser.Config.Okres
								lObjDokST.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.SrodekTrwaly = lObjSrodekTrwaly

								FrmDbItem = New FrmDokumentSTAM

							' K_AM_POD and K_WP_POD create no document, so no form opens for them.
							Case CRodzajDokumentuST.eRola.K_AM_POD

							Case CRodzajDokumentuST.eRola.K_WP_POD

							Case CRodzajDokumentuST.eRola.LT
								lObjDokST = New CDokumentST(ObjApp.Db)
								lObjDokST.RodzajDokumentuST = lObjRodzDokST
								lObjDokST.Okres = ObjApp.CurrentUser.Config.Okres
								lObjDokST.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
								lObjDokST.SrodekTrwaly = lObjSrodekTrwaly

								FrmDbItem = New FrmDokumentSTLT

							Case Else
								MsgBox("Nieznany rodzaj dokumentu ST.")
						End Select

						' The item is assigned before Show so that the form opens with the new
						' document, and focus is set only once the form is visible.
						If Not IsNothing(lObjDokST) And Not IsNothing(FrmDbItem) Then
							FrmDbItem.Item = lObjDokST
							FrmDbItem.Show()
							FrmDbItem.PVSetFocus("DEFAULT")
						End If
					Else
						MsgBox("Środek trwały jest zlikwidowany!")
					End If
				End If


			Case Else
				Select Case lStrButtonTag

					Case "PRINTDOKUMENT"
						Dim lObjReport As CBaseReport
						Dim lObjfrmBaseReport As frmBaseReport
						Dim lEnumRola As CRodzajDokumentuST.eRola
						Dim lObjDokumentST As CDokumentST = GetDbItemAtRow(DtGrid.CurrentRowIndex)

						' Only a saved document, with an Id above zero, is printed.
						If Not IsNothing(lObjDokumentST) AndAlso lObjDokumentST.Id > 0 Then
							lEnumRola = lObjDokumentST.RodzajDokumentuST.Rola
							lObjReport = New CReportDokumentST(lObjDokumentST)
							lObjfrmBaseReport = New frmBaseReport
							' The report form is shown first and only then receives its report.
							lObjfrmBaseReport.Show()
							lObjfrmBaseReport.SetReport(lObjReport)
						End If

					Case "PRINTDOKUMENTY"
						Dim lObjReport As CBaseReport
						Dim lObjfrmBaseReport As frmBaseReport

						' The list report is built from the current filter, not from the rows in
						' the grid.
						lObjReport = New CReportDokumentyST(Filtr)
						lObjfrmBaseReport = New frmBaseReport
						lObjfrmBaseReport.Show()
						lObjfrmBaseReport.SetReport(lObjReport)

					Case Else
						MyBase.PVButtonClick(lStrButtonTag)

				End Select
		End Select

	End Sub

End Class
