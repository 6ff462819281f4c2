''' <summary>
''' A form that edits posting parameters for a note and keeps its buttons in step with the input.
''' PVFillForm copies the item's values into the controls and loads the period list, and
''' PVFillObject copies the edited values back onto the same item. PVValidateForm gathers every
''' check into one boolean and reports no specific error. PVKlawisze reruns that validation to
''' switch OK and Save on or off.
''' </summary>
Public NotInheritable Class frmParametryKsiegowaniaNoty
    Inherits frmBaseItem


#Region " Niestandardowe metody formularza "

    Protected Overrides Sub PVFillForm()
        With CType(Me.Item, CParametryKsiegowaniaNoty)
            ' Offers only periods with status 0 and a month above zero, in year then month order,
            ' and preselects the item's current period by id.
            ObjApp.FillAnyCbo(CboOkres, _
                              "SELECT * FROM tbOkresy " & _
                              "WHERE Status = 0 AND Miesiac > 0  " & _
                              "ORDER BY Rok, Miesiac", _
                              New CListItem(.Okres.Id), Nothing)

            TxtNrDokumentu.Text = .NrDokumentu
            DtDataDokumentu.Value = .DataDokumentu
            DtDataZdarzenia.Value = .DataZdarzenia
            DtTerminPlatnosci.Value = .TerminPlatnosci
            TxtTresc.Text = .Tresc
            ' The amount comes from the linked interest document and is only shown, because
            ' PVFillObject never writes it back.
            TxtKwota.Text = .DokumentOdsetkowy.Kwota
            TxtNrKonta.Text = .NrKonta
        End With
    End Sub

    Protected Overrides Sub PVFillObject()

        With CType(Me.Item, CParametryKsiegowaniaNoty)
            ' Builds a new period from the selected id, which relies on a selection existing;
            ' validation fails when none is selected.
            .Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            .NrDokumentu = TxtNrDokumentu.Text
            .DataDokumentu = DtDataDokumentu.Value
            .DataZdarzenia = DtDataZdarzenia.Value
            .TerminPlatnosci = DtTerminPlatnosci.Value
            .Tresc = TxtTresc.Text
            .NrKonta = TxtNrKonta.Text
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRes As Boolean = True
        Dim objOkres As COkres

        With CType(Me.Item, CParametryKsiegowaniaNoty)

            'Sprawdzenie okresu
            If Not IsNothing(CboOkres.SelectedItem) Then

                objOkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)

                If objOkres.Status = COkres.StatusOkresu.Zamkniety Then bRes = False
                ' The period's last date is compared with the linked interest document's date, not
                ' with the date picker on this form.
                If objOkres.MaxDate() < .DokumentOdsetkowy.DataDokumentu Then bRes = False
            Else
                bRes = False
            End If

            ' Number and content must be non-empty as typed, while the account number is trimmed
            ' first, so whitespace alone fails only there.
            If TxtNrDokumentu.Text = "" Then bRes = False
            If TxtTresc.Text = "" Then bRes = False
            If Trim(TxtNrKonta.Text) = "" Then bRes = False

            Return New CRet(bRes)

        End With
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim bRes As Boolean

        With CType(Me.Item, CParametryKsiegowaniaNoty)

            ' Both buttons stay disabled until every check above passes.
            bRes = PVValidateForm().BResult

            BtOk.Enabled = bRes
            BtSave.Enabled = bRes

        End With
    End Sub

#End Region

End Class
