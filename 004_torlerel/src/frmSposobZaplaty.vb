''' <summary>
''' Edits a payment-method item: PVFillForm copies its name, sort number, payment form and
''' description into the controls, and PVFillObject writes them back. PVKlawisze sets whether the
''' description box can be edited. It enables OK and Save only when PVValidateForm passes, so
''' invalid input can't be committed through those buttons.
''' </summary>
Public NotInheritable Class frmSposobZaplaty

	Protected Overrides Sub PVFillForm()
		With CType(Item, CSposobZaplaty)
			Text = .FriendName
			TxtNazwa.Text = .Nazwa
            TxtSort.Text = .Sort
			CSposobZaplaty.FillCboFormaPlatnosci(CboFormaPlatnosci, .FormaPlatnosci)
            TxtPlatnoscInnaOpis.Text = .PlatnoscInnaOpis
        End With
    End Sub

	Protected Overrides Sub PVFillObject()
		With CType(Item, CSposobZaplaty)
			.Nazwa = TxtNazwa.Text
            .Sort = CType(TxtSort.Text, Integer)
            .FormaPlatnosci = CType(CType(CboFormaPlatnosci.SelectedItem, CListItem).Id, CSposobZaplaty.EFormaPlatnosci)

            ' The description is kept only for the Inna payment form, and any other choice clears
            ' it so that stale text is not saved.
            If .FormaPlatnosci = CSposobZaplaty.EFormaPlatnosci.Inna Then
                .PlatnoscInnaOpis = TxtPlatnoscInnaOpis.Text
            Else
                .PlatnoscInnaOpis = ""
            End If
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()

        If Not IsNothing(CboFormaPlatnosci.SelectedItem) Then
            ' Id 0 is the choice that PVValidateForm requires a description for, so only then can
            ' the box be edited.
            TxtPlatnoscInnaOpis.Enabled = (CType(CboFormaPlatnosci.SelectedItem, CListItem).Id = 0)
        Else
            TxtPlatnoscInnaOpis.Enabled = False
        End If

        Dim bOk As Boolean = PVValidateForm.BResult
        BtOk.Enabled = bOk
        BtSave.Enabled = bOk
    End Sub

	Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True

		' A blank name only marks the result false, while the later checks return at once; all of
		' them must pass to enable the buttons.
		If Trim(TxtNazwa.Text) = "" Then
            bResult = False
        End If

        ' Guards the Integer conversion in PVFillObject. The value must also lie within Integer
        ' range.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            Return New CRet(False)
        End If

        If IsNothing(CboFormaPlatnosci.SelectedItem) Then
            Return New CRet(False)
        End If

        If CType(CboFormaPlatnosci.SelectedItem, CListItem).Id = 0 And TxtPlatnoscInnaOpis.Text = "" Then
            Return New CRet(False)
        End If

        Return New CRet(bResult)
    End Function
End Class
