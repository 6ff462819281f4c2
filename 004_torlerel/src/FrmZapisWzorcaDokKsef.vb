' Edits one CZapisWzorcaDokKsef item on a form derived from frmBaseItem: PVFillForm copies the
' item's fields into the controls and lists its Kwoty, and PVFillObject copies the controls back.
' PVKlawisze reruns PVValidateForm to enable OK and Save and sets the toolbar buttons; it runs
' after every list refill and after each account-form event. The NEW, OPEN and DELETE toolbar tags
' change Kwoty through a modal FrmKwotaZapisuWzorcaDokKsef dialog. The account number can come
' from a frmPlanKont form whose PVFormEvent is handled through the fPlanKont field.
Imports System.Xml.Serialization


Public NotInheritable Class FrmZapisWzorcaDokKsef
    Inherits frmBaseItem


    ''' <summary>
    ''' Holds the open frmPlanKont so its PVFormEvent reaches this form; it is set to Nothing when
    ''' either form closes, which lets BtKonto open it again.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKont

    Protected Overrides Sub PVFillForm()

        Dim lObjItem As CZapisWzorcaDokKsef = Item
        Me.TxtSort.Text = lObjItem.Sort
        Me.TxtNrKonta.Text = lObjItem.NrKonta
        ' The filter is trimmed here and in PVFillObject, so leading and trailing spaces are never
        ' stored.
        Me.TxtFiltr.Text = Trim(lObjItem.Filtr)

        MdlMain.ObjApp.FillCboWnMa(Me.CboStrona, lObjItem.Strona)
        CZapisWzorcaDokKsef.FillCboTypFiltra(Me.CboTypFiltra, lObjItem.TypFiltra)

        ' -1 matches no row index, so no row starts selected.
        FillListV(-1)


    End Sub


    ''' <summary>
    ''' Rebuilds the rows from Kwoty in order, so a row's Index equals its entry's position in
    ''' Kwoty; OPEN and DELETE rely on this. The row at lIntIndex is selected and focused.
    ''' </summary>
    Private Sub FillListV(Optional lIntIndex As Integer = -1)
        Dim lObjItem As CZapisWzorcaDokKsef = Item
        Dim lListItem As ListViewItem = Nothing

        Me.ListV.Items.Clear()
        Me.ListV.SmallImageList = Me.ImgListV


        For Each lObjKwotaZapisuWzorcaDokKsef As CKwotaZapisuWzorcaDokKsef In lObjItem.Kwoty
            lListItem = Me.ListV.Items.Add(CKwotaZapisuWzorcaDokKsef.TypKwotyAsString(lObjKwotaZapisuWzorcaDokKsef.TypKwoty))
            ' Multipliers show six decimals, e.g. 1.5 appears as 1.500000.
            lListItem.SubItems.Add(Format(lObjKwotaZapisuWzorcaDokKsef.Mnoznik1, "0.000000"))
            lListItem.SubItems.Add(Format(lObjKwotaZapisuWzorcaDokKsef.Mnoznik2, "0.000000"))
            lListItem.ImageIndex = 0

            If lListItem.Index = lIntIndex Then
                lListItem.Selected = True
                lListItem.Focused = True
            End If
        Next

        ' The rebuild clears the selection, so the button states are refreshed.
        Me.PVKlawisze()


    End Sub


    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CZapisWzorcaDokKsef = Item
        lObjItem.Sort = Me.TxtSort.Text
        lObjItem.NrKonta = Me.TxtNrKonta.Text
        lObjItem.Filtr = Trim(Me.TxtFiltr.Text)
        ' Both casts need a selected combo item; PVValidateForm keeps OK and Save disabled until
        ' there is one.
        lObjItem.Strona = CType(Me.CboStrona.SelectedItem, CListItem).Id
        lObjItem.TypFiltra = CType(Me.CboTypFiltra.SelectedItem, CListItem).Id

    End Sub




    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CZapisWzorcaDokKsef = Item
        ' Open and Delete need exactly one selected row.
        Me.TBarBtOpen.Enabled = (Me.ListV.SelectedItems.Count = 1)
        Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1)


        If IsNothing(CboTypFiltra.SelectedItem) = False Then
            ' A filter type with Id 0 disables the filter box; validation likewise requires filter
            ' text only for a nonzero Id.
            TxtFiltr.Enabled = (CType(CboTypFiltra.SelectedItem, CListItem).Id <> 0)
        End If

        Dim lRet As CRet = Me.PVValidateForm
        Me.BtOk.Enabled = lRet.BResult
        Me.BtSave.Enabled = lRet.BResult

    End Sub


    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True

        ' Sort must be numeric with an absolute value of at most Integer.MaxValue, e.g. "12"
        ' passes and "3000000000" fails.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lBResult = False
        If IsNothing(CboStrona.SelectedItem) Then lBResult = False
        ' Returns early so the cast on the next line never receives Nothing.
        If IsNothing(CboTypFiltra.SelectedItem) Then Return New CRet(False)
        If CType(CboTypFiltra.SelectedItem, CListItem).Id <> 0 And TxtFiltr.Text = "" Then Return New CRet(False)

        Return New CRet(lBResult)
    End Function


    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim lObjItem As CZapisWzorcaDokKsef = Item


        Select Case lStrTag

            Case "NEW"

                Dim lFrm As New FrmKwotaZapisuWzorcaDokKsef
                ' The new entry is built with the parent item but is added to Kwoty only when the
                ' dialog returns OK; on cancel it is discarded.
                Dim lObjNewKwotaZapisuWzorcaDokKsef As CKwotaZapisuWzorcaDokKsef = New CKwotaZapisuWzorcaDokKsef(lObjItem)
                lFrm.PVSetItem(lObjNewKwotaZapisuWzorcaDokKsef)
                If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lObjItem.Kwoty.Add(lObjNewKwotaZapisuWzorcaDokKsef)
                End If
                lFrm.Close()
                lFrm.Dispose()
                Me.FillListV()

            Case "OPEN"

                Dim lFrm As New FrmKwotaZapisuWzorcaDokKsef
                ' The dialog edits the existing entry picked by the selected row's position.
                Dim lObjNewKwotaZapisuWzorcaDokKsef As CKwotaZapisuWzorcaDokKsef = lObjItem.Kwoty(Me.ListV.SelectedItems(0).Index)
                lFrm.PVSetItem(lObjNewKwotaZapisuWzorcaDokKsef)
                If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lObjItem.Kwoty(lObjNewKwotaZapisuWzorcaDokKsef.Index) = lObjNewKwotaZapisuWzorcaDokKsef
                End If
                lFrm.Close()
                lFrm.Dispose()
                Me.FillListV()

            Case "DELETE"

                If Me.ListV.SelectedItems.Count = 1 Then
                    ' Only the last row can be removed; selecting any other row does nothing.
                    If Me.ListV.SelectedItems(0).Index = Me.ListV.Items.Count - 1 Then
                        lObjItem.Kwoty.RemoveAt(Me.ListV.SelectedItems(0).Index)
                        Me.FillListV()
                    End If
                End If


            Case Else
                MyBase.PVButtonClick(lStrTag)

        End Select

    End Sub

    Private Sub BtKonto_Click(sender As Object, e As EventArgs) Handles BtKonto.Click
        ' Only one account form is opened at a time; clicking again while it is open does nothing.
        If IsNothing(Me.fPlanKont) Then
            Me.fPlanKont = MdlMain.ObjApp.FrmPlanKont
            Me.fPlanKont.Show()
            Me.fPlanKont.PVSetFocus()
        End If
    End Sub


    Private Sub FrmZapisWzorcaDokKsef_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKont.PVFormEvent

        Dim lObjItem As CZapisWzorcaDokKsef = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto = e.Item
                ' The account is taken only when Analityczne is True; otherwise a message is
                ' shown, focus returns here and NrKonta stays unchanged.
                If lObjKonto.Analityczne = True Then
                    lObjItem.NrKonta = lObjKonto.NrKonta
                    Me.TxtNrKonta.Text = lObjKonto.NrKonta
                Else
                    MsgBox("Musisz wybrać konto analityczne!")
                    Me.Focus()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPlanKont = Nothing
        End Select

        ' Revalidates because the account number may have changed.
        Me.PVKlawisze()
    End Sub


End Class
