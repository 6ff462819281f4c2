''' <summary>
''' Binds one CSposobNabyciaST item to the form's name, sort and role controls. PVFillForm loads the
''' controls, and PVFillObject writes them back. PVKlawisze re-runs PVValidateForm so that OK and
''' Save are enabled only while the input is valid.
''' </summary>
Public NotInheritable Class FrmSposobNabyciaST

#Region "PROTECTED"
    Protected Overrides Sub PVFillForm()
        Dim lObjSposobNabyciaST As CSposobNabyciaST = DirectCast(Item, CSposobNabyciaST)

        Me.Text = lObjSposobNabyciaST.FriendName

        TxtNazwa.Text = lObjSposobNabyciaST.Nazwa
        TxtSort.Text = lObjSposobNabyciaST.Sort
        lObjSposobNabyciaST.FillCboRola(Me.CboRola, lObjSposobNabyciaST.Rola)

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjSposobNabyciaST As CSposobNabyciaST = DirectCast(Item, CSposobNabyciaST)
        lObjSposobNabyciaST.Nazwa = TxtNazwa.Text
        lObjSposobNabyciaST.Sort = TxtSort.Text
        lObjSposobNabyciaST.Rola = CType(DirectCast(CboRola.SelectedItem, CListItem).Id, CSposobNabyciaST.ERola)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjSposobNabyciaST As CSposobNabyciaST = DirectCast(Item, CSposobNabyciaST)
        Dim lRet As Boolean

        ' Rola can be changed only while the item's Id is 0. Once the Id is set, the combo keeps
        ' the loaded value.
        Me.CboRola.Enabled = lObjSposobNabyciaST.Id = 0
        lRet = PVValidateForm.BResult

        BtOk.Enabled = lRet
        BtSave.Enabled = lRet

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lObjSposobNabyciaST As CSposobNabyciaST = DirectCast(Item, CSposobNabyciaST)
        Dim lBRet As Boolean

        lBRet = True

        If Trim(TxtNazwa.Text) = "" Then
            lBRet = False
        End If

        ' Sort must be numeric and within Integer range by magnitude. For example, "3000000000"
        ' fails and "-5" passes. IsNumeric also lets a fractional value such as "1.5" through
        ' here.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            lBRet = False
        End If

        If IsNothing(CboRola.SelectedItem) Then
            lBRet = False
        End If

        PVValidateForm = New CRet(lBRet)
    End Function
#End Region

End Class
