''' <summary>
''' Edits one CTypVat record: PVFillForm copies the item into the controls, PVFillObject writes the
''' controls back, and PVKlawisze sets which controls and OK/Save buttons are enabled from the item
''' state and the PVValidateForm result. The combo handlers push each selection straight into the
''' item and refresh the buttons. They are muted by bFillForm while the form is being filled.
''' </summary>
Public NotInheritable Class frmTypVat
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Starts True, so combo events raised before or during PVFillForm are ignored; PVFillForm
    ''' clears it only after both combos are populated.
    ''' </summary>
    Private bFillForm As Boolean = True

    Protected Overrides Sub PVFillForm()
        With CType(Item, CTypVat)
            bFillForm = True
            Text = .FriendName()
            TxtNazwa.Text = .Nazwa
            TxtProcentOdliczenia.Text = Format(.ProcentOdliczenia, "### ### ##0.00")
            CRejestrVat.FillCboRodzaj(CboRodzaj, .Rodzaj)
            .FillCboTypPod(CboTypPod, .Rodzaj, .TypPod)
            bFillForm = False
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CTypVat)
            .Nazwa = TxtNazwa.Text
            .ProcentOdliczenia = PVToDecimal(TxtProcentOdliczenia.Text, 2)
            .Rodzaj = CType(CType(CboRodzaj.SelectedItem, CListItem).Id, CRejestrVat.eRodzajVat)
            .TypPod = CType(CType(CboTypPod.SelectedItem, CListItem).Id, CTypVat.eTypPod)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CTypVat)
            ' The kind can be chosen only for a new record, whose Id is 0; saved records keep
            ' their kind.
            CboRodzaj.Enabled = (.Id = 0)
            ' The deduction percentage is editable only for non-Sprzedaz kinds, but PVValidateForm
            ' still checks it, so a Sprzedaz record also needs a value from 0 to 100.
            TxtProcentOdliczenia.Enabled = (.Rodzaj <> CRejestrVat.eRodzajVat.Sprzedaz)
            Dim bEnabled As Boolean = PVValidateForm().BResult
            BtOk.Enabled = bEnabled
            BtSave.Enabled = bEnabled
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRet As Boolean = True
        If Trim(TxtNazwa.Text) = "" Then bRet = False
        If CboRodzaj.SelectedIndex < 0 Then bRet = False
        If CboTypPod.SelectedIndex < 0 Then bRet = False
        ' Non-numeric text fails. A number passes only within 0 to 100 inclusive, so 100 passes
        ' and 100.01 or -1 fails.
        If Trim(IsNumeric(TxtProcentOdliczenia.Text)) Then
            If PVToDecimal(TxtProcentOdliczenia.Text, 2) > 100 Or PVToDecimal(TxtProcentOdliczenia.Text, 2) < 0 Then bRet = False
        Else
            bRet = False
        End If

        Return New CRet(bRet)
    End Function

    Private Sub CboTypPod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTypPod.SelectedIndexChanged
        With CType(Item, CTypVat)
            If bFillForm Then Exit Sub
            .TypPod = CType(CType(CboTypPod.SelectedItem, CListItem).Id, CTypVat.eTypPod)
            PVKlawisze()
        End With
    End Sub

    Private Sub CboRodzaj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRodzaj.SelectedIndexChanged
        With CType(Item, CTypVat)
            If bFillForm Then Exit Sub
            .Rodzaj = CType(CType(CboRodzaj.SelectedItem, CListItem).Id, CRejestrVat.eRodzajVat)
            ' Refills the TypPod combo for the newly chosen kind, passing the item's current
            ' TypPod.
            .FillCboTypPod(CboTypPod, .Rodzaj, .TypPod)
            PVKlawisze()
        End With
    End Sub

End Class
