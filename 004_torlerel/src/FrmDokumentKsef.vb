''' <summary>
''' Edits the ledger-side data of a KSeF invoice: the internal status, the posting template and
''' the description, next to the invoice preview. OK saves the invoice.
''' </summary>
Public NotInheritable Class FrmDokumentKsef

    Protected Overrides Sub PVFillForm()
        Dim lObjDokumentKsef As CDokumentKsef = CType(Item, CDokumentKsef)
        ' Zero stands for no template. PVFillObject reads the selected Id 0 back as Nothing.
        Dim lIntIdWzorca As Integer = 0

        Me.Text = lObjDokumentKsef.FriendName & " " & lObjDokumentKsef.KsefNumber
        LblDokument.Text = "Nr dokumentu: " & lObjDokumentKsef.InvoiceNumber & vbCrLf & _
                           "Sprzedawca: " & lObjDokumentKsef.SellerName & " (NIP " & lObjDokumentKsef.SellerNip & ")" & vbCrLf & _
                           "Nabywca: " & lObjDokumentKsef.BuyerName & vbCrLf & _
                           "Netto: " & Format(lObjDokumentKsef.NetAmount, "#,##0.00") & _
                           "   Vat: " & Format(lObjDokumentKsef.VatAmount, "#,##0.00") & _
                           "   Brutto: " & Format(lObjDokumentKsef.GrossAmount, "#,##0.00") & " " & lObjDokumentKsef.Currency

        CDokumentKsef.FillCboStatusWew(CboStatusWew, lObjDokumentKsef.StatusWew)
        If Not IsNothing(lObjDokumentKsef.WzorzecDokKsef) Then lIntIdWzorca = lObjDokumentKsef.WzorzecDokKsef.Id
        ' The "Brak" entry carries Id 0, so an invoice without a template shows that entry
        ' selected.
        ObjApp.FillAnyCbo(CboWzorzec, "SELECT Id, Nazwa FROM tbWzorceDokKsef ORDER BY Sort, Nazwa", New CListItem(lIntIdWzorca), New CListItem(0, "Brak"))
        TxtOpis.Text = lObjDokumentKsef.Opis
        WBPreview.DocumentText = lObjDokumentKsef.HtmlPreview
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjDokumentKsef As CDokumentKsef = CType(Item, CDokumentKsef)
        ' This cast needs a selected entry. PVKlawisze keeps OK disabled until both combos have
        ' one.
        Dim lIntIdWzorca As Integer = CType(CboWzorzec.SelectedItem, CListItem).Id

        lObjDokumentKsef.StatusWew = CType(CboStatusWew.SelectedItem, CListItem).Id
        lObjDokumentKsef.Opis = TxtOpis.Text
        ' For example, if the invoice holds template 5 and 5 is still selected, the object is
        ' kept. If 7 is selected, a new CWzorzecDokKsef is filled with Id 7. If "Brak" (Id 0) is
        ' selected, the template becomes Nothing.
        If lIntIdWzorca = 0 Then
            lObjDokumentKsef.WzorzecDokKsef = Nothing
        ElseIf IsNothing(lObjDokumentKsef.WzorzecDokKsef) OrElse lObjDokumentKsef.WzorzecDokKsef.Id <> lIntIdWzorca Then
            lObjDokumentKsef.WzorzecDokKsef = New CWzorzecDokKsef(ObjApp.Db)
            lObjDokumentKsef.WzorzecDokKsef.Fill(lIntIdWzorca)
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    ''' <summary>
    ''' Only the two combo selections are checked. An empty description still passes.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        If IsNothing(CboStatusWew.SelectedItem) Then lResult = False
        If IsNothing(CboWzorzec.SelectedItem) Then lResult = False

        Return New CRet(lResult)
    End Function

End Class
