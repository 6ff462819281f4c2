''' <summary>
''' Edits one export format object held in the base form's Item: its name, field and text
''' separators, code page, and an ordered list of fields. PVFillForm copies the object into the
''' controls and PVFillObject copies them back. Button tags arrive through PVButtonClick, which
''' adds, edits, deletes or reorders fields through a child dialog or the field collection, or loads
''' a predefined format. Every change ends by rebuilding the list, and the rebuild recomputes which
''' buttons are enabled, including OK and Save, from the current selection and validation.
''' </summary>
Public NotInheritable Class frmFormatEkspPP
    Inherits frmBaseDbItem

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The same tools menu drops down from the toolbar button and from the list's context menu,
        ' so predefined formats can be reached from either place.
        TsBtNarzedzia.DropDown = CtxMnuStNarzedzia
        CtxMnuListVNarzedzia.DropDown = CtxMnuStNarzedzia
    End Sub

    Private Sub frmBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lItem As CFormatEkspPP = CType(Me.Item, CFormatEkspPP)
        TxtNazwa.Text = lItem.Nazwa
        TxtSeparatorPol.Text = lItem.SeparatorPol
        TxtSeparatorTekstu.Text = lItem.SeparatorTekstu
        ' The current code page goes to the combo filler as a list item pairing its id with its
        ' display text.
        lItem.FillCboCodePage(CboCodePage, New CListItem(lItem.CodePage, lItem.CodePageAsString(lItem.CodePage)))
        Me.FillListV()
    End Sub

    ''' <summary>
    ''' Rows follow the order of Pola, so a row's ListView index is the field's position in Pola,
    ''' which PVButtonClick relies on. The default of -1 leaves nothing selected.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lSelectedIndex As Integer = -1)
        Dim lItem As CFormatEkspPP = CType(Me.Item, CFormatEkspPP)
        Dim lPole As CPoleEkspPP
        Dim lItemV As ListViewItem = Nothing
        Dim lNr As Short = 0
        ListV.Items.Clear()
        For Each lPole In lItem.Pola
            lNr += 1
            lItemV = New ListViewItem(CStr(lNr))
            lItemV.SubItems.Add(lPole.Nazwa)
            lItemV.SubItems.Add(lPole.TypPolaAsString(lPole.TypPola))
            If (lPole.TypWartosci = CPoleEkspPP.eTypWartosci.Stala) Then
                lItemV.SubItems.Add(lPole.TypWartosciAsString(lPole.TypWartosci) & " = " & lPole.StalaWartosc)
            Else
                lItemV.SubItems.Add(lPole.TypWartosciAsString(lPole.TypWartosci))
            End If
            lItemV.SubItems.Add(lPole.FormatString)
            lItemV.ImageIndex = 0
            ListV.Items.Add(lItemV)
        Next
        ' An out-of-range index is ignored. For example, with 3 rows an index of 3 selects
        ' nothing, which happens after the last field is deleted.
        If ((ListV.Items.Count > 0) And (lSelectedIndex >= 0) And (lSelectedIndex <= (ListV.Items.Count - 1))) Then
            ListV.Items(lSelectedIndex).Selected = True
            ListV.Items(lSelectedIndex).Focused = True
            ListV.Items(lSelectedIndex).EnsureVisible()
        End If
        ' Clearing the list drops any selection, so button state is recomputed after the refill.
        Me.PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lItem As CFormatEkspPP = CType(Me.Item, CFormatEkspPP)
        lItem.Nazwa = TxtNazwa.Text
        lItem.SeparatorTekstu = TxtSeparatorTekstu.Text
        lItem.SeparatorPol = TxtSeparatorPol.Text
        ' This assumes a code page is selected, and PVValidateForm treats an empty selection as
        ' invalid.
        lItem.CodePage = CType(CType(CboCodePage.SelectedItem, CListItem).Id, CFormatEkspPP.eCodePage)
        lItem.Pola.SetAutoSort()
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lItem As CFormatEkspPP = CType(Me.Item, CFormatEkspPP)
        TsBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
        TsBtDelete.Enabled = (ListV.SelectedItems.Count = 1)
        ' Move up needs the selected row not to be first, and move down needs it not to be last.
        ' For example, with 4 rows the row at index 3 cannot move down.
        TsBtMoveUp.Enabled = ((ListV.SelectedItems.Count = 1) AndAlso (ListV.SelectedItems(0).Index > 0))
        TsBtMoveDown.Enabled = ((ListV.SelectedItems.Count = 1) AndAlso (ListV.SelectedItems(0).Index < (ListV.Items.Count - 1)))

        ' Predefined formats can only be applied while the format has no fields.
        CtxMnuStNarzedzia.Enabled = (ListV.Items.Count = 0)

        CtxMnuListVOpen.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuListVDelete.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuListVMoveUp.Enabled = ((ListV.SelectedItems.Count = 1) AndAlso (ListV.SelectedItems(0).Index > 0))
        CtxMnuListVMoveDown.Enabled = ((ListV.SelectedItems.Count = 1) AndAlso (ListV.SelectedItems(0).Index < (ListV.Items.Count - 1)))

        ' Validation runs again on every refresh so that OK and Save follow the current input.
        Dim lResult As Boolean = Me.PVValidateForm.BResult
        BtOk.Enabled = lResult
        BtSave.Enabled = lResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True

        ' A name that is empty or only whitespace fails validation.
        If (Trim(TxtNazwa.Text) = "") Then lRet = False
        If (IsNothing(CboCodePage.SelectedItem)) Then lRet = False
        Return New CRet(lRet)
    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        'frmPoleEkspPP
        Dim lItem As CFormatEkspPP = CType(Me.Item, CFormatEkspPP)

        Dim lRet As New CRet
        Dim lFrmPoleEkspPP As frmPoleEkspPP = Nothing
        Dim lPoleEkspPP As CPoleEkspPP = Nothing

        Select Case lStrTag
            Case "NEW"
                ' The new field is built with its parent format and added to Pola only when the
                ' dialog returns OK, so Cancel discards it.
                lPoleEkspPP = New CPoleEkspPP(lItem)
                lFrmPoleEkspPP = New frmPoleEkspPP
                lFrmPoleEkspPP.Item = lPoleEkspPP
                If (lFrmPoleEkspPP.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    lItem.Pola.Add(lPoleEkspPP)
                    Me.FillListV(lPoleEkspPP.Index)
                End If
                lFrmPoleEkspPP.Dispose()
            Case "OPEN"
                lPoleEkspPP = CType(lItem.Pola(ListV.SelectedItems(0).Index), CPoleEkspPP)
                lFrmPoleEkspPP = New frmPoleEkspPP
                lFrmPoleEkspPP.Item = lPoleEkspPP
                If (lFrmPoleEkspPP.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    ' The edited field is stored back at its own position in Pola.
                    lItem.Pola(lPoleEkspPP.Index) = lPoleEkspPP
                    Me.FillListV(lPoleEkspPP.Index)
                End If
                lFrmPoleEkspPP.Dispose()
            Case "DELETE"
                lPoleEkspPP = CType(lItem.Pola(ListV.SelectedItems(0).Index), CPoleEkspPP)
                ' The field is removed only if the user confirms with Yes.
                If (MsgBox("Usunąć " & lPoleEkspPP.Nazwa & "?", vbYesNo, "Usuwanie") = vbYes) Then
                    lItem.Pola.Remove(lPoleEkspPP)
                    ' The removed field's former index is passed on. FillListV ignores it if it
                    ' now lies past the end.
                    Me.FillListV(lPoleEkspPP.Index)
                End If
            Case "MOVEDOWN"
                lPoleEkspPP = CType(lItem.Pola(ListV.SelectedItems(0).Index), CPoleEkspPP)
                lItem.Pola.MoveItemDown(lPoleEkspPP)
                ' After the move, the list is refilled selecting the field's Index, so the
                ' selection follows the moved row.
                lItem.Pola.SetAutoSort()
                Me.FillListV(lPoleEkspPP.Index)
            Case "MOVEUP"
                lPoleEkspPP = CType(lItem.Pola(ListV.SelectedItems(0).Index), CPoleEkspPP)
                lItem.Pola.MoveItemUp(lPoleEkspPP)
                lItem.Pola.SetAutoSort()
                Me.FillListV(lPoleEkspPP.Index)

            Case "BANKPOCZTOWYELIXIRO"
                lItem.CreateFormatPredefiniowany(CFormatEkspPP.eFormatPredefiniowany.BankPocztowyMulticahElixirO)
                ' Loading a predefined format replaces the object's contents, so the whole form is
                ' refilled, not just the list.
                Me.PVFillForm()
            Case "PKOBPELIXIRO"
                lItem.CreateFormatPredefiniowany(CFormatEkspPP.eFormatPredefiniowany.PkoBPElixirO)
                Me.PVFillForm()
            Case "PEKAOSAPROFFICEPLI"
                lItem.CreateFormatPredefiniowany(CFormatEkspPP.eFormatPredefiniowany.PeKaOSaProfficePli)
                Me.PVFillForm()

            Case Else
                ' Any other tag, such as the standard dialog buttons, is handled by the base form.
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return lRet

    End Function

End Class
