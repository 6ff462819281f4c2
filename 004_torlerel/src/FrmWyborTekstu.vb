''' <summary>
''' Fills a combo box with the texts of type CTekst.eTypTekstu.DokumentCzynszowy, plus a "Brak"
''' entry with Id 0. On accept, it replaces Item with a CTekst built from the selected Id. Each
''' selection change re-runs validation, which enables OK and Save only while something is selected.
''' </summary>
Public Class FrmWyborTekstu

    Protected Overrides Sub PVFillForm()

        With CType(Item, CTekst)

            ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.DokumentCzynszowy, , New CListItem(0, "Brak"))

        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        With CType(Item, CTekst)
            ' Choosing "Brak" passes Id 0 to the CTekst constructor.
            Item = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)

        End With

    End Sub

    Private Sub CboTekst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTekst.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CTekst)

            Dim lMode As Boolean = PVValidateForm().BResult
            BtOk.Enabled = lMode
            BtSave.Enabled = lMode
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As OperationResult
        Dim lIsOk As Boolean = True

        ' "Brak" counts as a selection, so only an empty combo disables the buttons.
        If IsNothing(CboTekst.SelectedItem) Then
            lIsOk = False
        End If

        Return New OperationResult(lIsOk)
    End Function

End Class
