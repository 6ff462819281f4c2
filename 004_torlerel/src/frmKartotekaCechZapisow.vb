' Lists the accounting entries for the one CCechaZapisu held in a CFiltrKartotekaCechy filter.
' Filtr must be set before the query is built, because PVSqlCommand reads it for the window title.
' frmObrotyCechZapisow does this for its OPEN command, then shows this form and calls
' FillDataGrid. Each row joins a document, its entry, register and position. OPEN loads the
' document into frmDokumentKsiegowy and searches it for the item's full symbol, and PRINT builds a
' report from the same filter.
Imports System.Data.SqlClient
Public NotInheritable Class frmKartotekaCechZapisow
    Inherits frmBaseDataGrid

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.ObrotyCechZapisow)

    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand()
            ' Filtr must be a CFiltrKartotekaCechy whose FiltrCecha.CechaZapisu is set, or the
            ' cast or the title line fails.
            Dim pvMyFiltr As CFiltrKartotekaCechy = CType(Filtr, CFiltrKartotekaCechy)

            ' The Id column is the document's Id, not the entry's, so PVGetDbItem loads a
            ' CDokumentKsiegowy. IdZapisu keeps the entry's Id separately.
            lObjSqlCommand.Command = "SELECT tbDokumenty.Id" & _
            ", tbZapisy.Id AS IdZapisu, tbRejestryDokumentow.Id AS IdRejestruDokumentow, tbRejestryDokumentow.Symbol AS SymbolRejestruDokumentow, tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu" & _
            ", tbZapisy.KwotaWn, tbZapisy.KwotaMa, tbDokumenty.Tresc, tbPozycjeDokumentow.Opis"

            lObjSqlCommand.From = "FROM tbDokumenty INNER JOIN tbZapisy ON tbDokumenty.Id = tbZapisy.IdDokumentu" & _
            " INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id" & _
            " INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id"

            ' Sorting by RokMiesiac, then date, then document Id gives a chronological order
            ' within each period.
            lObjSqlCommand.OrderBy = "ORDER BY tbDokumenty.RokMiesiac, tbDokumenty.DataDokumentu, tbDokumenty.Id"

            ' The title is set as a side effect each time the query is built, showing the item's
            ' full symbol and name.
            Text = "Kartoteka cechy (" & pvMyFiltr.FiltrCecha.CechaZapisu.PelnySymbol & "   " & pvMyFiltr.FiltrCecha.CechaZapisu.Nazwa & ")"

            PVSqlCommand = lObjSqlCommand

        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        Dim pvFiltr As CFiltrKartotekaCechy = CType(Filtr, CFiltrKartotekaCechy)

        lObjColumns.Add(New CFormDataGridColumn("SymbolRejestruDokumentow", "Symb. rej.", 60, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
        ' The pattern groups thousands with spaces and always shows two decimals.
        lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Opis", "Opis", 200, HorizontalAlignment.Left, "", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
        ' With editing and sorting off, the grid stays read-only and keeps the order given by
        ' OrderBy.
        DtGrid.AllowSorting = False

    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)

    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        ' The filter is fixed by the caller, so the filter button is hidden and PVGetFormFiltr
        ' returns Nothing.
        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Filtr, False)

    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem

        PVGetFormFiltr = Nothing

    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        PVGetDbItem = New CDokumentKsiegowy(lObjTag.Id)

    End Function

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As torlerel.frmBaseDbItem

        Return New frmDokumentKsiegowy()

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Select Case lStrButtonTag

            Case "OPEN"
                ' Opening a document needs AllowUpdate on DokumentyKsiegowe; otherwise only a
                ' message box is shown.
                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                    ' A negative index means there is no current row.
                    If DtGrid.CurrentRowIndex < 0 Then
                        Exit Sub
                    End If

                    Dim pvFiltr As CFiltrKartotekaCechy = CType(Filtr, CFiltrKartotekaCechy)

                    Dim lObjDokument As CDokumentKsiegowy = Nothing

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    lObjDokument = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CDokumentKsiegowy)
                    If Not IsNothing(lObjDokument) Then
                        FrmDbItem = PVGetFormDbItem()
                        FrmDbItem.Item = lObjDokument
                        FrmDbItem.Show()
                        FrmDbItem.PVSetFocus("")
                        ' After the form is shown and focused, it searches for the position
                        ' carrying this item's full symbol, the same PelnySymbol shown in the
                        ' title.
                        CType(FrmDbItem, frmDokumentKsiegowy).FindPozycjaCecha(pvFiltr.FiltrCecha.CechaZapisu.PelnySymbol)
                    End If

                    System.Windows.Forms.Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień do edycji dokumentów księgowych.")
                End If


            Case "PRINT"

                ' The report takes the current filter, so it covers the same item as the grid.
                Dim pvReportKartotekaCechy As New CReportKartotekaCechy(CType(Filtr, CFiltrKartotekaCechy))
                pvReportKartotekaCechy.SelectionFormula = ""

                Dim lFormReport As frmBaseReport
                lFormReport = New frmBaseReport()
                lFormReport.Show()
                lFormReport.SetReport(pvReportKartotekaCechy)

            Case Else

                MyBase.PVButtonClick(lStrButtonTag)

        End Select


    End Sub

End Class
