''' <summary>
''' Shows the FA(3) preview of each document about to be sent to KSeF. Item is the list of rent or
''' sales documents whose HtmlPreview was just built; OK confirms the send, Close cancels it.
''' </summary>
Public NotInheritable Class FrmFa3PreviewKsefuj

    Protected Overrides Sub PVFillForm()
        Dim lDokument As CBaseDokument
        Dim lListVItem As ListViewItem
        Dim lObjPreview As CFa3Prieview

        ListVDokumenty.Items.Clear()
        For Each lDokument In CType(Item, IEnumerable)
            If TypeOf lDokument Is CDokumentCzynszowy Then
                lObjPreview = New CFa3Prieview(CType(lDokument, CDokumentCzynszowy).HtmlPreview)
            Else
                lObjPreview = New CFa3Prieview(CType(lDokument, CDokumentSprzedazy).HtmlPreview)
            End If
            lListVItem = New ListViewItem(lDokument.NrDokumentu)
            lListVItem.Tag = lObjPreview
            ListVDokumenty.Items.Add(lListVItem)
        Next
        Me.Text = "Podgląd dokumentów do wysłania do Ksef (" & ListVDokumenty.Items.Count & ")"

        If ListVDokumenty.Items.Count > 0 Then ListVDokumenty.Items(0).Selected = True
    End Sub

    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        If ListVDokumenty.SelectedItems.Count = 1 Then
            WBPreview.DocumentText = CType(ListVDokumenty.SelectedItems(0).Tag, CFa3Prieview).HtmlPreview
        End If
    End Sub

End Class
