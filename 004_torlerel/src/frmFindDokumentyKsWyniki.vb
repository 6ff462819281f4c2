''' <summary>
''' Lists the rows of the CFindDokumentKs search result held in Item in the ListV list view, one
''' item per row, with the register's name and street followed by the document columns. PVFillForm
''' rebuilds the list through FillListV, and validation always passes.
''' </summary>
Public NotInheritable Class frmFindDokumentyKsWyniki
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim ObjFind As CFindDokumentKs = Item

        FillListV()

    End Sub

    Private Sub FillListV()

        Dim ObjFind As CFindDokumentKs = Item

        ' Clearing first keeps a repeated fill from duplicating rows.
        ListV.Items.Clear()

        Dim LI As ListViewItem
        For Each ROW As DataRow In ObjFind.DataTable.Rows
            ' An error in any column stops filling that row. An item that was already added stays
            ' with fewer columns, and the loop moves on.
            Try
                LI = ListV.Items.Add(ObjApp.LicenseOwner.Ewidencje(ROW.Item("SymbolEwidencji")).Nazwa)
                LI.SubItems.Add(ObjApp.LicenseOwner.Ewidencje(ROW.Item("SymbolEwidencji")).Ulica)
                LI.SubItems.Add(ROW.Item("NrDokumentu"))
                LI.SubItems.Add(ROW.Item("DataDokumentu"))
                LI.SubItems.Add(ROW.Item("Tresc"))
                LI.SubItems.Add(ROW.Item("Opis"))
                LI.SubItems.Add(ROW.Item("KwotaWn"))
                LI.SubItems.Add(ROW.Item("KwotaMa"))
            Catch ex As Exception

            End Try
        Next

        ' With no results, a placeholder item is added, so the selection step below always has an
        ' item.
        If ListV.Items.Count = 0 Then
            LI = ListV.Items.Add("Brak szukanych informacji.")
        End If

        If ListV.Items.Count > 0 Then
            ListV.Items(0).Selected = True
            ListV.Items(0).Focused = True
        End If


    End Sub

    Protected Overrides Sub PVFillObject()

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim FindOnko As Boolean = False
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' This form has no input to check, so validation always succeeds.
        PVValidateForm = New CRet(True)
    End Function

End Class
