''' <summary>
''' Edit form for one CKasa record. PVFillForm copies the item's fields into the text boxes and
''' fills the user and document-register combo boxes from their tables, preselecting the item's
''' current ids. PVFillObject writes the controls back into the item. PVValidateForm requires a
''' name, a symbol, a numeric sort value within integer range and a selection in both combos.
''' PVKlawisze uses that result to enable OK and Save, so PVFillObject's conversions and casts can
''' assume valid input.
''' </summary>
Public NotInheritable Class frmKasa
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CKasa
        lObjItem = CType(Item, CKasa)
        With lObjItem
            TxtNazwa.Text = .Nazwa
            TxtOpis.Text = .Opis
            TxtSort.Text = .Sort
            TxtSymbol.Text = .Symbol
            TxtNrKonta.Text = .NrKonta
            ObjApp.FillAnyCbo(CboUser, "SELECT * FROM tbUsers ORDER BY Nazwa", New CListItem(lObjItem.User.Id), Nothing)
            ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT * FROM tbRejestryDokumentow ORDER BY Nazwa", New CListItem(lObjItem.RejestrDokumentow.Id), Nothing)
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CKasa
        lObjItem = CType(Item, CKasa)
        With lObjItem
            .Nazwa = TxtNazwa.Text
            .Opis = TxtOpis.Text
            ' Validation accepts decimals, and CInt rounds them half to even, so "4.5" is stored
            ' as 4.
            .Sort = CInt(TxtSort.Text)
            .Symbol = TxtSymbol.Text
            .NrKonta = Trim(TxtNrKonta.Text)
            .User = New CUser(CType(CboUser.SelectedItem, CListItem).Id)
            .RejestrDokumentow = New CRejestrDokumentow(CType(CboRejestrDokumentow.SelectedItem, CListItem).Id)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CKasa
        Dim lBIsOK As Boolean
        lObjItem = CType(Item, CKasa)
        lBIsOK = PVValidateForm.BResult
        ' The symbol can be typed only while the item's Id is 0; for any other Id the box is
        ' locked.
        TxtSymbol.Enabled = (lObjItem.Id = 0)

        BtOk.Enabled = lBIsOK
        BtSave.Enabled = lBIsOK
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBOk As Boolean
        lBOk = True
        If Trim(TxtNazwa.Text) = "" Then lBOk = False
        If Trim(TxtSymbol.Text) = "" Then lBOk = False
        ' The check runs on the Double value, so "3000000000" fails while "-5" passes.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lBOk = False

        If IsNothing(CboUser.SelectedItem) Then lBOk = False
        If IsNothing(CboRejestrDokumentow.SelectedItem) Then lBOk = False

        Return New CRet(lBOk)
    End Function
End Class
