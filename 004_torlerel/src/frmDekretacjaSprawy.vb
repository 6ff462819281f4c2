''' <summary>
''' Edits the assignment of a case held in Item, which is cast to CDekretacjaSprawy. PVFillForm
''' copies the item into the controls and loads the assignee combo. PVFillObject writes back only
''' the text and the deadline. The assignee is written to the item straight away by the combo's
''' SelectedIndexChanged handler. PVKlawisze turns OK and Save on or off from the result of
''' PVValidateForm.
''' </summary>
Public Class frmDekretacjaSprawy

#Region " protected functions "

    Protected Overrides Sub PVFillForm()
        With CType(Item, CDekretacjaSprawy)
            Text = "Dekretacja"
            ' Shows the assigning user as the name followed by the position in brackets.
            TxtZleceniodawca.Text = .Zleceniodawca.NazwiskoIImie & " (" & .Zleceniodawca.Stanowisko & ")"
            TxtTrescDekretacji.Text = .TrescDekretacji
            DtDataReakcji.Text = .Termin

            FillCboZleceniobiorca()
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CDekretacjaSprawy)
            .TrescDekretacji = TxtTrescDekretacji.Text
            ' The assignee is not copied here because the combo handler has already stored it on
            ' the item.
            .Termin = DtDataReakcji.Text
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CDekretacjaSprawy)
            Dim fEnabled As Boolean
            fEnabled = PVValidateForm.BResult
            BtOk.Enabled = fEnabled
            BtSave.Enabled = fEnabled
        End With
    End Sub


    Protected Overrides Function PVValidateForm() As OperationResult
        Dim fResult As Boolean = True

        With CType(Item, CDekretacjaSprawy)
            ' Text made only of spaces counts as empty, so it blocks OK and Save the same as no
            ' text.
            If Trim(TxtTrescDekretacji.Text) = "" Then fResult = False
            ' Both people must be set. A placeholder pick in the combo clears the assignee and so
            ' makes the form invalid.
            If IsNothing(.Zleceniodawca) Then fResult = False
            If IsNothing(.Zleceniobiorca) Then fResult = False

        End With

        Return New OperationResult(fResult)
    End Function

    Private Sub FillCboZleceniobiorca()
        With CType(Item, CDekretacjaSprawy)
            If Not IsNothing(.Zleceniobiorca) Then
                ' Both branches load every user, sorted by name. The first extra CListItem is the
                ' current assignee when there is one; otherwise both extras are the Id 0
                ' placeholder.
                ObjApp.FillAnyCbo( _
                        CboZleceniobiorca, _
                        "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY NazwiskoIImie", _
                        New CListItem(.Zleceniobiorca.Id, .Zleceniobiorca.NazwiskoIImie), _
                        New CListItem(0, "<Nie zadekretowano>"))
            Else
                ObjApp.FillAnyCbo( _
                        CboZleceniobiorca, _
                        "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY NazwiskoIImie", _
                        New CListItem(0, "<Nie zadekretowano>"), _
                        New CListItem(0, "<Nie zadekretowano>"))
            End If
        End With
    End Sub

#End Region

    Private Sub CboZleceniobiorca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboZleceniobiorca.SelectedIndexChanged
        With CType(Item, CDekretacjaSprawy)
            ' The Id 0 placeholder and any other non-positive Id clear the assignee. For example,
            ' Id 7 stores a new CUser(7).
            If CType(CboZleceniobiorca.SelectedItem, CListItem).Id > 0 Then
                .Zleceniobiorca = New CUser(CType(CboZleceniobiorca.SelectedItem, CListItem).Id)
            Else
                .Zleceniobiorca = Nothing
            End If
        End With
    End Sub


End Class
