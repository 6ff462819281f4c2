' Edits a document register: PVFillForm loads the object's values into the text boxes and the role
' combo, PVKlawisze enables the controls and sets the OK and Save buttons from the result of
' PVValidateForm, and PVFillObject writes the controls back into the object.
Imports torlerel.CRejestrDokumentow

Public NotInheritable Class frmRejestrDokumentow

#Region "Protected functions that should be overridden to do CRUD"

    Protected Overrides Sub PVFillForm()
        Dim fObjT As CRejestrDokumentow = Item
        Text = fObjT.FriendName
        TxtSymbol.Text = fObjT.Symbol
        TxtNazwa.Text = fObjT.Nazwa
        fObjT.FillCboRola(CboRola, fObjT.Rola)
        MdlMain.ObjApp.RejestryDokumentow.FillCollection(True)
        For Each fObjR As CRejestrDokumentow In MdlMain.ObjApp.RejestryDokumentow
            ' When some other register in the freshly reloaded collection already has the Bo role,
            ' the combo item with Id 1 is removed from the choices for this one.
            If fObjR.Rola = eRole.Bo And fObjR.Id <> fObjT.Id Then
                For Each fObjNI As CListItem In CboRola.Items
                    If fObjNI.Id = 1 Then
                        ' Exit For right after Remove stops the enumeration of the list that has
                        ' just been changed.
                        CboRola.Items.Remove(fObjNI)
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim fObjT As CRejestrDokumentow = Item
        fObjT.Symbol = TxtSymbol.Text
        fObjT.Nazwa = TxtNazwa.Text
        ' This needs a selected item, and PVValidateForm fails when none is selected, which keeps
        ' OK and Save disabled.
        fObjT.Rola = CType(CType(CboRola.SelectedItem, CListItem).ID, eRole)
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim fObjT As CRejestrDokumentow = Item
        ' Symbol and name stay editable only while the role is None.
        TxtSymbol.Enabled = (fObjT.Rola = eRole.None)
        TxtNazwa.Enabled = (fObjT.Rola = eRole.None)
        CboRola.Enabled = True
        Dim fResult = PVValidateForm()
        BtOk.Enabled = fResult.BResult
        BtSave.Enabled = fResult.BResult
    End Sub

#End Region

    Protected Overrides Function PVValidateForm() As CRet
        Dim fBValid As Boolean = True
        Dim fObjT As CRejestrDokumentow = Item
        If Trim(TxtNazwa.Text) = "" Then
            fBValid = False
        End If
        If Trim(TxtSymbol.Text) = "" Then
            fBValid = False
        End If
        If IsNothing(CboRola.SelectedItem) Then
            fBValid = False
        End If
        Return New CRet(fBValid)
    End Function
End Class
