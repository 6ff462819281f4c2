''' <summary>
''' Edits one template position: its sort number, its name and its list of entries, each showing an
''' account number, a factor to four decimals and a Wn or Ma side. PVFillForm copies the object into
''' the controls and PVFillObject copies the text boxes back. PVKlawisze enables buttons from the
''' list selection and from PVValidateForm. Each entry is edited in a child frmZapisWzorcaKs kept in
''' fZapisWzorcaKs. Its OK event writes the entry back into Zapisy and refills the list, and its
''' close event clears the field.
''' </summary>
Public NotInheritable Class frmPozycjaWzorcaKs

#Region "Fields"

    ''' <summary>
    ''' While this is not Nothing, NEW and OPEN do nothing, so at most one entry editor is open at a
    ''' time.
    ''' </summary>
    Private WithEvents fZapisWzorcaKs As frmZapisWzorcaKs

#End Region

#Region "Methods (Public)"

    Protected Overrides Sub PVFillForm()

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        With loObj

            Me.TxtSort.Text = .Sort
            Me.TxtNazwa.Text = .Nazwa

            Me.FillListV()

        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        With loObj

            ' CInt relies on PVValidateForm having kept BtOk and BtSave disabled unless the text
            ' is numeric and within Integer range.
            .Sort = CInt(Me.TxtSort.Text)
            .Nazwa = Me.TxtNazwa.Text

        End With

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        Me.TBarBtOpen.Enabled = Me.ListV.SelectedItems.Count = 1
        ' Only the last row can be deleted, so entries are only ever removed from the end of
        ' Zapisy.
        Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1) AndAlso (Me.ListV.SelectedItems(0).Index = Me.ListV.Items.Count - 1)

        Dim lbRes As Boolean = Me.PVValidateForm().BResult

        Me.BtOk.Enabled = lbRes
        Me.BtSave.Enabled = lbRes

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

#Disable Warning IDE0059 ' Unnecessary assignment of a value
        Dim lbValid As Boolean = True
#Enable Warning IDE0059 ' Unnecessary assignment of a value

        If Trim(Me.TxtNazwa.Text) = "" Then
            lbValid = False
        End If

        ' For example, "1e10" passes IsNumeric but its magnitude exceeds Integer.MaxValue, so the
        ' form stays invalid rather than letting CInt overflow later.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then
            lbValid = False
        End If

        Return New CRet(lbValid)

    End Function

    ''' <summary>
    ''' Rebuilds every row from Zapisy and selects and focuses the row whose index equals lIntIndex;
    ''' the default -1 selects nothing. It ends by refreshing the buttons.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lIntIndex As Integer = -1)

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        Me.ListV.Items.Clear()
        Me.ListV.SmallImageList = Me.ImgListV

        For Each loItem As CZapisWzorcaKs In loObj.Zapisy

            Dim loLstItem As ListViewItem = Me.ListV.Items.Add(loItem.NrKonta)

            loLstItem.SubItems.Add(Format(loItem.Wskaznik, "0.0000"))
            If loItem.Strona = CApp.WnMa.Wn Then
                loLstItem.SubItems.Add("Wn")
            Else
                loLstItem.SubItems.Add("Ma")
            End If

            loLstItem.ImageIndex = 0

            If loLstItem.Index = lIntIndex Then
                loLstItem.Selected = True
                loLstItem.Focused = True
            End If

        Next loItem

        Me.PVKlawisze()

    End Sub

    Private Sub TBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        Select Case CStr(e.Button.Tag)

            Case "NEW"
                If IsNothing(Me.fZapisWzorcaKs) Then
                    Dim loZapis As New CZapisWzorcaKs(loObj)

                    ' A new entry takes the side opposite to the first entry, so a first entry on
                    ' Wn gives Ma. With no entries it keeps whatever side the constructor gave it.
                    If loObj.Zapisy.Count > 0 Then
                        Select Case CType(loObj.Zapisy.FirstItem, CZapisWzorcaKs).Strona
                            Case CApp.WnMa.Wn
                                loZapis.Strona = CApp.WnMa.Ma
                            Case CApp.WnMa.Ma
                                loZapis.Strona = CApp.WnMa.Wn
                        End Select
                    End If

                    Me.fZapisWzorcaKs = New frmZapisWzorcaKs
                    fZapisWzorcaKs.Item = loZapis
                    fZapisWzorcaKs.Show()
                    fZapisWzorcaKs.PVSetFocus("DEFAULT")
                    ' The side combo is only editable for the first entry; later entries keep the
                    ' side chosen above.
                    fZapisWzorcaKs.CboStrona.Enabled = (loObj.Zapisy.Count = 0)
                End If

            Case "OPEN"

                If IsNothing(Me.fZapisWzorcaKs) Then
                    Me.fZapisWzorcaKs = New frmZapisWzorcaKs
                    fZapisWzorcaKs.Item = loObj.Zapisy.Item(Me.ListV.SelectedItems(0).Index)
                    fZapisWzorcaKs.Show()
                    fZapisWzorcaKs.PVSetFocus("DEFAULT")
                    fZapisWzorcaKs.CboStrona.Enabled = (loObj.Zapisy.Count = 0)
                End If

            Case "DELETE"

                If (Me.ListV.SelectedItems.Count = 1) AndAlso (Me.ListV.SelectedItems(0).Index = Me.ListV.Items.Count - 1) Then

                    loObj.Zapisy.RemoveAt(Me.ListV.SelectedItems(0).Index)
                    Me.FillListV()

                End If

        End Select

    End Sub

    Private Sub fZapisWzorcaKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZapisWzorcaKs.PVFormEvent

        Dim loObj As CPozycjaWzorcaKs = Me.Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference lets the next NEW or OPEN create a fresh editor.
                Me.fZapisWzorcaKs = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim loZapis As CZapisWzorcaKs = e.Item

                ' An Index of 0 or more replaces that existing entry in place; otherwise the entry
                ' is appended. The list is then refilled with loZapis.Index selected.
                If loZapis.Index >= 0 Then
                    loObj.Zapisy(loZapis.Index) = loZapis
                Else
                    loObj.Zapisy.Add(loZapis)
                End If

                Me.FillListV(loZapis.Index)

        End Select

    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

#End Region

End Class
