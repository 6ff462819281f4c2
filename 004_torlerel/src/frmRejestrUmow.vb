' Edits one contract register (CRejestrUmow) taken from Item. PVFillForm copies the object's
' fields into the controls, and PVFillObject writes them back. PVValidateForm requires a non-blank
' name and symbol. PVKlawisze uses that result to enable OK and Save, and locks the key fields
' once the record has an Id. The folder button fills the file-directory box from a folder picker.
Imports System.Windows.Forms


Public NotInheritable Class frmRejestrUmow

    Protected Overrides Sub PVFillForm()
        Dim l_ObjRU As CRejestrUmow = Item

        Me.Text = l_ObjRU.FriendName
        With l_ObjRU

            TxtSymbol.Text = .Symbol
            TxtNazwa.Text = .Nazwa
            TxtKatalogPlikow.Text = .KatalogPlikow
            ' Auto-numbering is stored as a CApp.YesNo value, so the checkbox maps Yes to checked;
            ' PVFillObject maps it back.
            ChkAutoNumer.Checked = (.AutoNumer = CApp.YesNo.Yes)

            ' Kontekst is passed as its integer value inside a CListItem, and PVFillObject reads
            ' it back from the selected CListItem's Id.
            l_ObjRU.FillCboKontekst(CboKontekst, New CListItem(CInt(.Kontekst)))

        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim l_ObjRU As CRejestrUmow = Item

        With l_ObjRU
            .Symbol = TxtSymbol.Text
            .Nazwa = TxtNazwa.Text
            ' Only the directory is trimmed; Symbol and Nazwa are stored as typed, even though
            ' validation trims them.
            .KatalogPlikow = Trim(TxtKatalogPlikow.Text)
            .Kontekst = CType(CType(CboKontekst.SelectedItem, CListItem).Id, CRejestrUmow.eKontekst)
            .AutoNumer = CType(IIf(ChkAutoNumer.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim l_ObjRU As CRejestrUmow = Item
        Dim l_Ret As Boolean
        l_Ret = Me.PVValidateForm.BResult

        ' A nonzero Id marks a saved record, whose symbol, context and auto-numbering can no
        ' longer change; a new record (Id 0) keeps them editable.
        If l_ObjRU.Id <> 0 Then
            TxtSymbol.Enabled = False
            CboKontekst.Enabled = False
            ChkAutoNumer.Enabled = False
        End If

        BtOk.Enabled = l_Ret
        BtSave.Enabled = l_Ret
    End Sub

    Protected Overrides Function PVValidateForm() As torlerel.CRet
        Dim l_Ret As Boolean = True
        ' Whitespace-only text counts as empty.
        If Trim(TxtNazwa.Text) = "" Then l_Ret = False
        If Trim(TxtSymbol.Text) = "" Then l_Ret = False
        Return New CRet(l_Ret)
    End Function

    Private Sub BtKatalog_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles BtKatalog.Click

        Dim FolderB As New System.Windows.Forms.FolderBrowserDialog
        ' Show the FolderBrowserDialog.
        If FolderB.ShowDialog() = DialogResult.OK Then
            ' A path not starting with "\\" is not a network share; the user is only warned and
            ' the path is still accepted.
            If Strings.Left(FolderB.SelectedPath, 2) <> "\\" Then
                MsgBox("Wskazany folder nie jest udziałem sieciowym. " & _
                       "Korzystanie z załączonych dokumentów w środowisku sieciowym nie będzie możliwe!", MsgBoxStyle.Exclamation, "Wybór katalogu")
            End If
            Me.TxtKatalogPlikow.Text = FolderB.SelectedPath
        End If

    End Sub

End Class
