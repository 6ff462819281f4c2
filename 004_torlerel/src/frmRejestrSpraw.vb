''' <summary>
''' Edits a CRejestrSpraw item through the base form's hooks. PVFillForm copies the item into the
''' controls, PVFillObject writes them back, and PVKlawisze enables OK and Save only while
''' PVValidateForm passes, locking symbol and type once the item has a non-zero Id. The folder
''' button picks the file directory.
''' </summary>
Public NotInheritable Class frmRejestrSpraw
    Inherits torlerel.frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim Obj As CRejestrSpraw
        Obj = CType(Item, CRejestrSpraw)
        Me.Text = Obj.FriendName
        Me.TxtSymbol.Text = Obj.Symbol
        Me.TxtNazwa.Text = Obj.Nazwa
        Me.TxtKatalogPlikow.Text = Obj.KatalogPlikow

        ' Fills the type combo and preselects the item's current Typ, wrapped in a CListItem.
        Obj.FillCboTypy(Me.CboTyp, New CListItem(Obj.Typ))

    End Sub
    Protected Overrides Sub PVFillObject()
        Dim Obj As CRejestrSpraw
        Obj = CType(Item, CRejestrSpraw)
        Obj.Symbol = Me.TxtSymbol.Text
        Obj.Nazwa = Me.TxtNazwa.Text
        ' Only the directory is trimmed; symbol and name are stored as typed.
        Obj.KatalogPlikow = Trim(Me.TxtKatalogPlikow.Text)
        ' Expects a selected combo entry; its Id is converted to the eTyp enum.
        Obj.Typ = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CRejestrSpraw.eTyp)

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim Obj As CRejestrSpraw = CType(Item, CRejestrSpraw)
        Dim V As CRet = PVValidateForm()
        If Obj.Id <> 0 Then Me.TxtSymbol.Enabled = False

        If Obj.Id <> 0 Then Me.CboTyp.Enabled = False

        Me.BtOk.Enabled = V.BResult
        Me.BtSave.Enabled = V.BResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True

        ' Whitespace-only text counts as empty; the directory is optional.
        If Trim(Me.TxtNazwa.Text) = "" Then bResult = False
        If Trim(Me.TxtSymbol.Text) = "" Then bResult = False


        Return New CRet(bResult)
    End Function

    Private Sub BtKatalog_Click(sender As System.Object, e As System.EventArgs) Handles BtKatalog.Click
        Dim oFolder As New System.Windows.Forms.FolderBrowserDialog

        If oFolder.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' A local path such as C:\Docs triggers the warning but is still accepted.
            If Strings.Left(oFolder.SelectedPath, 2) <> "\\" Then
                MsgBox("Wskazany folder nie jest udziałem sieciowym. Korzystanie z załączonych dokumentów w środowisku sieciowym nie będzie możliwe!", vbExclamation, "Wybór katalogu")
            End If

            Me.TxtKatalogPlikow.Text = oFolder.SelectedPath


        End If
    End Sub

End Class
