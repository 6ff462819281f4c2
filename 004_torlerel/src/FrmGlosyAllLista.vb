''' <summary>
''' Shows vote records grouped by their Ewidencja, with the name and vote count of each group.
''' PVFillForm gets the grouped counts from GetSInfoList and fills the list view from them.
''' PVKlawisze and PVValidateForm both allow confirmation only when the vote list is not empty.
''' </summary>
Public NotInheritable Class FrmGlosyAllLista
    Protected Overrides Sub PVFillForm()
        Dim LObj = CType(Item, List(Of CGlosowaniaTools.CGlosElvonix))
        Me.BtOk.Text = "Aktualizuj!"

        Dim LSInfoList = GetSInfoList(LObj)
        For i = 0 To LSInfoList.Count - 1
            Dim LInfo = CType(LSInfoList(i), SInfo)
            Dim LItem = New ListViewItem(LInfo.NazwaEwidencji)
            ' The Integer count is implicitly converted to text for the sub-item.
            LItem.SubItems.Add(LInfo.IloscGlosow)
            Me.ListV.Items.Add(LItem)
        Next i

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim LObj = CType(Item, List(Of CGlosowaniaTools.CGlosElvonix))

        Me.BtOk.Enabled = (LObj.Count > 0)
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim LObj = CType(Item, List(Of CGlosowaniaTools.CGlosElvonix))

        If LObj.Count > 0 Then
            Return New CRet
        Else
            Return New CRet(False)
        End If

    End Function
    Structure SInfo
        Dim SymbolEwidencji As String
        Dim NazwaEwidencji As String
        Dim IloscGlosow As Integer
    End Structure
    Private Function GetSInfoList(
                    LObjCollGlosy As List(Of CGlosowaniaTools.CGlosElvonix)
                    ) As CCollNameValueObject
        Dim LSInfoList As New CCollNameValueObject

        For Each LObjGlos In LObjCollGlosy
            ' Groups are keyed by Ewidencja.Symbol, so votes with symbols A, B, A give two
            ' entries, A with 2 and B with 1. Records that share a symbol keep the name from the
            ' first one.
            If LSInfoList.Contains(LObjGlos.Ewidencja.Symbol) = False Then
                Dim LSInfo As New SInfo
                LSInfo.SymbolEwidencji = LObjGlos.Ewidencja.Symbol
                LSInfo.NazwaEwidencji = LObjGlos.Ewidencja.Nazwa
                LSInfo.IloscGlosow = 1
                LSInfoList.Add(LSInfo.SymbolEwidencji, LSInfo)
            Else
                Dim LSInfo = CType(LSInfoList.Item(LObjGlos.Ewidencja.Symbol), SInfo)
                LSInfo.IloscGlosow += 1
                ' SInfo is a structure, so the retrieved copy must be stored back under its key,
                ' or the increment is lost.
                LSInfoList(LObjGlos.Ewidencja.Symbol) = LSInfo
            End If
        Next LObjGlos
        Return LSInfoList
    End Function
End Class
