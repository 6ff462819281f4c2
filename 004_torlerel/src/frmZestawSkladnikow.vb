' Edits one sortable database item. PVFillForm copies its name, sort number and description into
' text boxes, and PVFillObject writes them back. PVKlawisze enables OK and Save only while
' PVValidateForm passes. Validation needs a non-blank name and a numeric sort value, so the CInt
' conversion when saving runs only on text that has already passed the check.
Partial Public NotInheritable Class frmZestawSkladnikow
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim lObjZestawSkladnikow As CBaseDbItemSort = CType(Item, CBaseDbItemSort)

        Me.Text = lObjZestawSkladnikow.FriendName()
        TxtNazwa.Text = lObjZestawSkladnikow.Nazwa
        TxtSort.Text = CStr(lObjZestawSkladnikow.Sort)
        TxtOpis.Text = lObjZestawSkladnikow.Opis
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjZestawSkladnikow As CBaseDbItemSort = CType(Item, CBaseDbItemSort)

        lObjZestawSkladnikow.Nazwa = TxtNazwa.Text
        lObjZestawSkladnikow.Sort = CInt(TxtSort.Text)
        lObjZestawSkladnikow.Opis = TxtOpis.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBRValidate As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lBRValidate
        BtSave.Enabled = lBRValidate
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then
            lBResult = False
        End If

        ' A value such as "3000000000" is numeric but larger than Integer.MaxValue, so it fails
        ' here rather than overflowing in CInt.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function

End Class
