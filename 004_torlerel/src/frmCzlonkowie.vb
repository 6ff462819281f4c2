''' <summary>
''' Lists members from the dictionary-entry table in a data grid, with member-type names joined in,
''' and links the grid to a member edit form, a filter form and three printed reports. The base grid
''' form drives everything through the PV overrides: PVSqlCommand supplies the query,
''' PVFillDataGridColumns maps its columns, and PVGetDbItem and PVGetFormDbItem load and open the
''' chosen row. Events from the base form update the caption count and keep an added or saved row
''' focused. The shared Filtr object is cast to CFiltrCzlonkowie, and print entries registered in
''' PVSetToolStripMenus are dispatched by tag in PVButtonClick.
''' </summary>
Public NotInheritable Class frmCzlonkowie
    Private Sub frmCzlonkowie_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As torlerel.CBaseDataGridFormEventArgs) _
    Handles Me.PVBaseDataGridFormEvent
        Dim LObjFiltr As CFiltrCzlonkowie

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' Puts the row count of the view into the caption; with 12 rows it reads
                ' "Czlonkowie (12)".
                Me.Text = "Czlonkowie" & " (" & Me.BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                LObjFiltr = CType(e.Item, CFiltrCzlonkowie)
            Case torlerel.CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, torlerel.CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim LObjItem As CPozycjaSlownika = CType(e.Item, CPozycjaSlownika)
                ' Re-selects the added or saved entry by its Id after the grid refreshes, so the
                ' user keeps their place; e.Item must be a CPozycjaSlownika or the cast throws.
                Me.SetFocusRow(Me.FindRowInDataView("Id", LObjItem.Id))
            Case torlerel.CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        ' The DbItem argument is ignored; every open goes through a new frmCzlonek.
        Return New frmCzlonek()
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim LObjItem As New CPozycjaSlownika
        Dim LObjFiltr As CFiltrCzlonkowie

        LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)

        ' An Id of 0 or less leaves the new item unfilled; a positive Id loads the stored entry.
        If lObjTag.Id > 0 Then
            LObjItem.Fill(lObjTag.Id)
        End If
        Return LObjItem
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim LObjSqlCommand As New CSqlCommand()

            LObjSqlCommand.Command = "SELECT DISTINCT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.CzlSkreslony, tbPozycjeSlownikow.CzlNumer, tbPozycjeSlownikow.CzlDataPrzyjecia, tbPozycjeSlownikow.CzlPodstawaPrzyjecia, tbPozycjeSlownikow.IdRodzajuCzlonka, tbRodzajeCzlonkow.Nazwa AS NazwaRodzajuCzlonka, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Miejscowosc"
            ' The RIGHT OUTER JOIN keeps every dictionary entry even without a premises link.
            ' DISTINCT collapses the repeats that an entry linked to several premises would give,
            ' since no premises columns are selected. The LEFT JOIN keeps entries with no member
            ' type, leaving NazwaRodzajuCzlonka null.
            LObjSqlCommand.From = "FROM  tbLokale INNER JOIN " & _
          "tbOsobyLokali ON tbLokale.Id = tbOsobyLokali.IdLokalu RIGHT " & _
          "OUTER JOIN tbPozycjeSlownikow ON tbOsobyLokali.IdOsoby = " & _
          "tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRodzajeCzlonkow ON " & _
          "tbPozycjeSlownikow.IdRodzajuCzlonka = tbRodzajeCzlonkow.Id"

            LObjSqlCommand.OrderBy = "tbPozycjeSlownikow.Nazwa"

            Return LObjSqlCommand
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim LObjFiltr As CFiltrCzlonkowie

        LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)

        ' Each first argument must match a column name or alias from PVSqlCommand, such as
        ' NazwaRodzajuCzlonka.
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Ulica", "Ulica i nr domu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Miejscowosc", "Miejscowość", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("CzlNumer", "Numer czł.", 80, HorizontalAlignment.Right, "", True))
        lObjColumns.Add(New CFormDataGridColumn("CzlDataPrzyjecia", "Data prz.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaRodzajuCzlonka", "Rodzaj", 150, HorizontalAlignment.Left, "", True))

        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = True
        ' With sorting off, the grid keeps the query's order by Nazwa.
        Me.DtGrid.AllowSorting = False

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim LObjReport As CBaseReport = Nothing
        Dim LObjFrmBasRep As frmBaseReport
        Dim LObjPozycja As CPozycjaSlownika = Nothing

        Dim LObjFiltr As CFiltrCzlonkowie
        LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)

        Dim lObjRet As New CRet

        ' These tags match the ones registered in PVSetToolStripMenus; any other tag goes to the
        ' base handler.
        Select Case lStrButtonTag
            Case "PRINTLISTA"
                LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)
                ' Both list reports are given the current filter, while the single-entry report
                ' below gets the selected item instead.
                LObjReport = New CReportCzlLst(CType(Me.Filtr, CFiltrCzlonkowie))
                LObjReport.SelectionFormula = ""

                LObjFrmBasRep = New frmBaseReport
                LObjFrmBasRep.Show()
                LObjFrmBasRep.SetReport(LObjReport)
            Case "PRINTLISTAOB"
                LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)
                LObjReport = New CReportCzlLstOb(CType(Me.Filtr, CFiltrCzlonkowie))
                LObjReport.SelectionFormula = ""

                LObjFrmBasRep = New frmBaseReport
                LObjFrmBasRep.Show()
                LObjFrmBasRep.SetReport(LObjReport)
            Case "PRINTOSOBA"
                ' Reads the entry at the grid's current row; if none comes back, nothing is
                ' printed.
                LObjPozycja = CType(Me.GetDbItemAtRow(Me.DtGrid.CurrentRowIndex), CPozycjaSlownika)
                If Not IsNothing(LObjPozycja) Then
                    LObjFiltr = CType(Me.Filtr, CFiltrCzlonkowie)
                    LObjReport = New CReportCzlOsoba(LObjPozycja)
                    LObjReport.SelectionFormula = ""

                    LObjFrmBasRep = New frmBaseReport
                    LObjFrmBasRep.Show()
                    LObjFrmBasRep.SetReport(LObjReport)
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Uses the DzialCzlonkowski role, the same one the member-type and premises-person-type
        ' lists use.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DzialCzlonkowski)
    End Function

    Protected Overrides Sub PVSetToolStripMenus()
        ' Base menus are set up first; then the print drop-down gets the list, selected-entry and
        ' attendance-list entries.
        MyBase.PVSetToolStripMenus()

        MyBase.PVAddToolStripDropDownItem(MyBase.BaseToolStripPrint, "Lista", "PRINTLISTA", "PRINTLISTA", Nothing)
        MyBase.PVAddToolStripDropDownItem(MyBase.BaseToolStripPrint, "Zaznaczony element", "PRINTOSOBA", "PRINTOSOBA", Nothing)
        MyBase.PVAddToolStripDropDownItem(MyBase.BaseToolStripPrint, "-", "", "", Nothing)
        MyBase.PVAddToolStripDropDownItem(MyBase.BaseToolStripPrint, "Lista obecności", "PRINTLISTAOB", "PRINTLISTAOB", Nothing)
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()
        ' Applied after the base setup, so Add and Delete stay hidden and members can only be
        ' opened from this list, not added or removed here.
        MyBase.PVSetVisibleToolStripItem(frmBaseDataGrid.eToolStripItemType.Add, False)
        MyBase.PVSetVisibleToolStripItem(frmBaseDataGrid.eToolStripItemType.Delete, False)
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrCzlonkowie()
    End Function
End Class
