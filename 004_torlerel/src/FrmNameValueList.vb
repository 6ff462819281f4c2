''' <summary>
''' A selection dialog that lists each key and value of a NameValueCollection in a ListView and
''' returns the chosen key through PVSetItem. PVSetCollection must be called before PVFillForm runs,
''' because filling reads CollNameValue. Pressing Enter in the filter box or clicking the FILTR
''' button stores the text in FiltrText and rebuilds the list. The OK button is enabled only while
''' exactly one row is selected and the filter box does not have focus.
''' </summary>
Public NotInheritable Class FrmNameValueList
    Inherits frmBaseItem

    Public CollNameValue As Specialized.NameValueCollection
    Public FiltrText As String = ""

    Protected Overrides Sub PVFillForm()
        Dim Lstr As String
        Dim lItem As ListViewItem
        Dim LstrWartosc As String
        Dim LstrKey As String


        ' Holds the current key so that the matching row is preselected and scrolled into view.
        Lstr = Item

        TxtFiltr.AcceptsReturn = True
        TxtFiltr.AcceptsTab = False

        ' Clearing first keeps a refill from duplicating rows.
        ListV.Items.Clear()


        If FiltrText <> "" Then
            For Each LstrKey In CollNameValue.AllKeys
                LstrWartosc = CollNameValue.Get(LstrKey)
                ' InStr returns a 1-based position or 0, and UCase on both sides makes the match
                ' case-insensitive. For example, filter "ab" against key "XAB" gives 2, so the row
                ' is kept. An empty filter takes the Else branch and shows every key.
                If InStr(UCase(LstrKey), UCase(FiltrText)) Or InStr(UCase(LstrWartosc), UCase(FiltrText)) Then
                    lItem = New ListViewItem(LstrKey)
                    lItem.SubItems.Add(LstrWartosc)
                    ' PVFillObject returns this Tag, not the displayed text.
                    lItem.Tag = LstrKey
                    ListV.Items.Add(lItem)
                    If Lstr = LstrKey Then
                        lItem.Selected = True
                        lItem.Focused = True
                        lItem.EnsureVisible()
                    End If
                End If
            Next
        Else

            For Each LstrKey In CollNameValue.AllKeys
                LstrWartosc = CollNameValue.Get(LstrKey)

                lItem = New ListViewItem(LstrKey)
                lItem.SubItems.Add(LstrWartosc)
                lItem.Tag = LstrKey
                ListV.Items.Add(lItem)
                If Lstr = LstrKey Then
                    lItem.Selected = True
                    lItem.Focused = True
                    lItem.EnsureVisible()
                End If
            Next
        End If



        ' Moving focus off TxtFiltr matters because PVValidateForm fails while the filter box is
        ' focused.
        ListV.Focus()
    End Sub

    Public Sub PVSetCollection(ByVal lCollNameValue As Collections.Specialized.NameValueCollection)
        CollNameValue = lCollNameValue
    End Sub

    Protected Overrides Sub PVFillObject()
        ' Reads the first selected row. PVValidateForm is what requires exactly one.
        PVSetItem(ListV.SelectedItems(0).Tag)
    End Sub


    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm.BResult
    End Sub

    Private Sub ListV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.DoubleClick
        If Not ListV.SelectedItems.Count = 1 Then Exit Sub

        ' Simulates an Enter key press instead of closing the form directly.
        SendKeys.Send("{ENTER}")

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim LbResult As Boolean

        LbResult = True
        If Not ListV.SelectedItems.Count = 1 Then LbResult = False
        ' While typing a filter, the form stays invalid, so Enter is not taken as acceptance.
        If TxtFiltr.Focused Then LbResult = False

        PVValidateForm = New CRet(LbResult)
    End Function


    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Select Case lStrTag
            Case "FILTR"
                FiltrText = TxtFiltr.Text
                PVFillForm()
            Case Else
                MyBase.PVButtonClick(lStrTag)

        End Select

    End Sub

    Private Sub TxtFiltr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFiltr.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Marks the key handled so the Enter applies the filter only.
            e.Handled = True
            FiltrText = TxtFiltr.Text
            PVFillForm()
        End If

    End Sub

    Private Sub TxtFiltr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFiltr.GotFocus
        PVKlawisze()
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
