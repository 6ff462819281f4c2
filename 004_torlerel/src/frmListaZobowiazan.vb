''' <summary>
''' Shows the liabilities found for the parameters (CollLista) with a check box each. On OK the
''' checked ones are put in CollRet, from which the batch form makes transfers.
''' </summary>
Public NotInheritable Class frmListaZobowiazan

    Protected Overrides Sub PVFillForm()
        Dim lParamLZ As CParamsListaZobowiazan = CType(Item, CParamsListaZobowiazan)
        Dim lZobowiazanie As CZobowiazanie
        Dim lListVItem As ListViewItem

        ' The list is cleared first, so filling it again does not duplicate rows. Each row keeps
        ' its liability object in Tag, and PVFillObject collects those objects.
        ListVZobowiazania.Items.Clear()
        For Each lZobowiazanie In lParamLZ.CollLista
            lListVItem = New ListViewItem(lZobowiazanie.SymbolEwidencji)
            lListVItem.SubItems.Add(lZobowiazanie.NrKontaValue)
            lListVItem.SubItems.Add(lZobowiazanie.NazwaBenef)
            lListVItem.SubItems.Add(lZobowiazanie.NrDokumentu)
            ' The due date is shown as yyyy-MM-dd. The amount has digit grouping and two decimals,
            ' so 1234.5 shows as 1,234.50 in an English culture.
            lListVItem.SubItems.Add(Format(lZobowiazanie.TerminPlatnosci, "yyyy-MM-dd"))
            lListVItem.SubItems.Add(Format(lZobowiazanie.Kwota, "#,##0.00"))
            lListVItem.Tag = lZobowiazanie
            ListVZobowiazania.Items.Add(lListVItem)
        Next
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lParamLZ As CParamsListaZobowiazan = CType(Item, CParamsListaZobowiazan)
        Dim lListVItem As ListViewItem

        ' A new collection is made on each call, so CollRet holds only the rows checked at OK, in
        ' list order.
        lParamLZ.CollRet = New Collection
        For Each lListVItem In ListVZobowiazania.CheckedItems
            lParamLZ.CollRet.Add(lListVItem.Tag)
        Next
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' OK stays disabled until at least one row is checked.
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Return New CRet(ListVZobowiazania.CheckedItems.Count > 0)
    End Function

    ''' <summary>
    ''' Each check or uncheck runs the validation again, so the OK button follows the current
    ''' checks.
    ''' </summary>
    Private Sub ListVZobowiazania_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListVZobowiazania.ItemChecked
        PVKlawisze()
    End Sub

End Class
