''' <summary>
''' Edit form for one premises-person type: PVFillForm copies its name into the text box,
''' PVFillObject writes it back, and PVKlawisze enables OK and Save only while PVValidateForm
''' passes.
''' </summary>
Public NotInheritable Class frmRodzajOsobyLokalu

    Protected Overrides Sub PVFillForm()
        Dim LObjRodzaj As CRodzajOsobyLokalu

        LObjRodzaj = CType(Item, CRodzajOsobyLokalu)

        Me.Text = LObjRodzaj.FriendName
        Me.TxtNazwa.Text = LObjRodzaj.Nazwa
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LObjRodzaj As CRodzajOsobyLokalu

        LObjRodzaj = CType(Item, CRodzajOsobyLokalu)

        LObjRodzaj.Nazwa = Me.TxtNazwa.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LBOp As Boolean
        LBOp = PVValidateForm.BResult
        Me.BtOk.Enabled = LBOp
        Me.BtSave.Enabled = LBOp
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True

        ' Trim makes a name made only of spaces fail, just like an empty one.
        If Trim(Me.TxtNazwa.Text) = "" Then lBResult = False

        Return New CRet(lBResult)
    End Function
End Class
