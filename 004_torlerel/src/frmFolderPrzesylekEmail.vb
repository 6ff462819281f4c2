''' <summary>
''' Edits a CFolderPrzesylekEmail item. PVFillForm copies its name, sort and context into the
''' controls, filling the context combo through FillCboKontekst, and PVFillObject writes them back,
''' casting the selected CListItem Id to eKontekst. PVValidateForm requires a non-blank name, a
''' selected context and a numeric sort whose absolute value fits in Integer, so "3000000000" fails.
''' PVKlawisze enables OK and Save only while validation passes, and it runs again whenever the
''' context selection changes.
''' </summary>
Public NotInheritable Class frmFolderPrzesylekEmail

    Protected Overrides Sub PVFillForm()
        With DirectCast([Item], CFolderPrzesylekEmail)
            Me.Text = .FriendName
            TxtNazwa.Text = .Nazwa
            TxtSort.Text = .Sort
            CFolderPrzesylekEmail.FillCboKontekst(CboKontekst, .Kontekst)
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With DirectCast([Item], CFolderPrzesylekEmail)
            .Nazwa = TxtNazwa.Text
            .Sort = TxtSort.Text
            .Kontekst = CType(CType(CboKontekst.SelectedItem, CListItem).Id, CFolderPrzesylekEmail.eKontekst)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim folder As CFolderPrzesylekEmail = DirectCast([Item], CFolderPrzesylekEmail)
        Dim result As Boolean

        result = PVValidateForm().BResult
        BtOk.Enabled = result
        BtSave.Enabled = result

    End Sub


    Protected Overrides Function PVValidateForm() As CRet
        Dim result As Boolean = True

        If (Trim(TxtNazwa.Text) = "") Then result = False
        If IsNothing(CboKontekst.SelectedItem) Then result = False
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then result = False


        Return New CRet(result)
    End Function


    Private Sub CboKontekst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboKontekst.SelectedIndexChanged
        Call PVKlawisze()
    End Sub
End Class
