''' <summary>
''' Formatka prezentuje liste informacji o błędach, ostrzeżeniach
''' </summary>
Public NotInheritable Class frmInfoList
    Inherits frmBaseItem

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' wypełnienie zawartoscia formatki
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim LItems As Collection = CType(Me.Item, Collection)

        ' The list is rebuilt from the collection held in Item, so this form expects Item to be a
        ' Collection of CInfoListItem.
        Call FillListV()

    End Sub

    ''' <summary>
    ''' Wypełnianie listy z elementami
    ''' </summary>
    Private Sub FillListV()
        Dim LItems As Collection = CType(Me.Item, Collection)
        Dim LItem As CInfoListItem

        Dim LVItem As ListViewItem

        ' Clearing first keeps repeated fills from duplicating rows.
        ListV.Items.Clear()
        ListV.SmallImageList = Me.ImgListV

        For Each LItem In LItems
            ' An item that throws is skipped silently; a row already added before the failure
            ' stays in the list.
            Try
                'dodanie do listy
                LVItem = ListV.Items.Add(LItem.TypeAsText)
                LVItem.SubItems.Add(LItem.Opis)
                ' The item's Type value is used directly as the icon position in ImgListV.
                LVItem.ImageIndex = LItem.Type
            Catch ex As System.Exception
            End Try

        Next

        ' An empty collection still gets one placeholder row with icon 0, so the list is never
        ' left blank.
        If ListV.Items.Count = 0 Then
            'Brak informacji
            LVItem = ListV.Items.Add("")
            LVItem.SubItems.Add("Brak szczegółowych informacji.")
            LVItem.ImageIndex = 0
        End If

        If ListV.Items.Count > 0 Then
            ' Selecting the first row raises SelectedIndexChanged, which copies its description
            ' into LblOpis.
            ListV.Items(0).Selected = True
            ListV.Items(0).Focused = True
        End If

    End Sub

    Protected Overrides Sub PVFillObject()

    End Sub

    Protected Overrides Sub PVKlawisze()

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BRes As Boolean = True

        Return New CRet(BRes)
    End Function

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        If ListV.SelectedItems.Count > 0 Then
            Try
                'opis
                Me.LblOpis.Text = ListV.SelectedItems(0).SubItems(1).Text
            Catch ex As System.Exception
            End Try
        End If

    End Sub

    Private Sub CtxMnuStListV_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxMnuStListV.Opening
        ' Copy is enabled only when a row is selected, yet the copy below exports every item.
        Me.CtxMnuStCopy.Enabled = ListV.SelectedItems.Count > 0
    End Sub

    Private Sub CtxMnuStCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CtxMnuStCopy.Click
        Dim LItems As Collection = CType(Me.Item, Collection)
        Dim LItem As CInfoListItem
        Dim SText As String = ""

        ' Text comes from the collection, not the rows, so the placeholder row is never copied.
        For Each LItem In LItems
            SText += LItem.TypeAsText
            SText = SText & ": " & LItem.Opis & vbCrLf
        Next

        ' With no items the clipboard is left unchanged.
        If SText.Length > 0 Then My.Computer.Clipboard.SetText(SText)

    End Sub

End Class
