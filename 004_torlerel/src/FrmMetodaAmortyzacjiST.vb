''' <summary>
''' Edit form for one CMetodaAmortyzacjiST. PVFillForm copies the item's name, sort and role into
''' the controls, and PVFillObject writes them back. PVKlawisze enables OK and Save only while
''' PVValidateForm passes.
''' </summary>
Public NotInheritable Class FrmMetodaAmortyzacjiST
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        With CType(Item, CMetodaAmortyzacjiST)
            Me.Text = .FriendName()
            Me.TxtNazwa.Text = .Nazwa
            Me.TxtSort.Text = CStr(.Sort)
            .FillCboRola(Me.CboRola, .Rola)
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CMetodaAmortyzacjiST)
            .Nazwa = Me.TxtNazwa.Text
            .Sort = CInt(Me.TxtSort.Text)
            .Rola = CType(CType(Me.CboRola.SelectedItem, CListItem).Id, CMetodaAmortyzacjiST.ERola)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CMetodaAmortyzacjiST)
            ' The role can be picked only while the record is new (Id 0). Once the record is
            ' saved, the role stays locked.
            Me.CboRola.Enabled = .Id = 0

            Dim lblnOk As Boolean = PVValidateForm.BResult
            BtOk.Enabled = lblnOk
            BtSave.Enabled = lblnOk
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        With CType(Item, CMetodaAmortyzacjiST)

            Dim lblnOk As Boolean = True
            'Walidacja pól tekstowych
            If Trim(Me.TxtNazwa.Text) = "" Then lblnOk = False
            ' Non-numeric text or a magnitude above Integer.MaxValue would make CInt in
            ' PVFillObject throw, so it blocks saving. For example, "3000000000" fails here.
            If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then lblnOk = False
            ' PVFillObject casts SelectedItem to CListItem, so a combo with nothing selected must
            ' fail validation.
            If IsNothing(Me.CboRola.SelectedItem) Then lblnOk = False

            Return New CRet(lblnOk)
        End With
    End Function

End Class
