''' <summary>
''' Shows and edits the payer entries of one unit (the parent CLokal), each entry covering a date
''' range from DataOd to DataDo. PVFillForm casts Item to CPlatnicyLokalu, fills the list and sets
''' the caption from the parent's TypLokalu and NrLokalu. PVButtonClick handles the NEW, OPEN and
''' DELETE tags and opens at most one child frmPlatnikLokalu, held in fPlatnikLokalu. The child
''' reports back through PVFormEvent: OK stores the entry in the collection and rebuilds the list,
''' and CLOSE clears the field. List rows are matched to collection entries by position, so the list
''' is rebuilt after every change to the collection.
''' </summary>
Public NotInheritable Class frmPlatnicyLokalu
    Inherits torlerel.frmBaseItem

#Region "Form Inspected Code"

#End Region

    Private Sub frmPlatnicyLokalu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region "Form methods"
    Protected Overrides Sub PVFillForm()
        Dim lColPlatnikLokalu As CPlatnicyLokalu

        lColPlatnikLokalu = CType(Item, CPlatnicyLokalu)

        FillListV()

        Text = "Płatnicy lokalu: " & CType(lColPlatnikLokalu.Parent, CLokal).TypLokalu.Nazwa & " nr " & CType(lColPlatnikLokalu.Parent, CLokal).NrLokalu
    End Sub

    ''' <summary>
    ''' Open and delete are enabled only for exactly one selected row, because those actions read
    ''' SelectedItems(0). OK and Save follow PVValidateForm, which always returns true here.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lResult As Boolean

        lResult = PVValidateForm.BResult

        CtxMnuOpen.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuDelete.Enabled = (ListV.SelectedItems.Count = 1)

        TBarOpen.Enabled = (ListV.SelectedItems.Count = 1)
        TBarDelete.Enabled = (ListV.SelectedItems.Count = 1)

        BtOk.Enabled = lResult
        BtSave.Enabled = lResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean

        lResult = True

        Return New CRet(lResult)
    End Function

    ''' <summary>
    ''' Rebuilds every row in collection order, so a row's index equals its entry's position in the
    ''' collection. A blank cell is used when Odbiorca is Nothing, and "T" is shown only when
    ''' InneKontoWn is Yes. It ends by refreshing the button states.
    ''' </summary>
    Private Sub FillListV()
        Dim lLvItem As ListViewItem
        Dim lColPlatnicyLokalu As CPlatnicyLokalu
        Dim lItem As CPlatnikLokalu

        lColPlatnicyLokalu = CType(Item, CPlatnicyLokalu)

        ListV.Items.Clear()
        ListV.SmallImageList = ImgListV

        For Each lItem In lColPlatnicyLokalu
            lLvItem = ListV.Items.Add(Format(lItem.DataOd, "yyyy-MM-dd"))
            lLvItem.SubItems.Add(Format(lItem.DataDo, "yyyy-MM-dd"))
            lLvItem.SubItems.Add(lItem.Platnik.Nazwa)
            lLvItem.SubItems.Add(lItem.Wlasciciel.Nazwa)
            If Not IsNothing(lItem.Odbiorca) Then
                lLvItem.SubItems.Add(lItem.Odbiorca.Nazwa)
            Else
                lLvItem.SubItems.Add("")
            End If
            lLvItem.ImageIndex = 0
            If lItem.InneKontoWn = CApp.YesNo.Yes Then
                lLvItem.SubItems.Add("T")
            Else
                lLvItem.SubItems.Add("")
            End If
        Next

        PVKlawisze()

    End Sub

#End Region

#Region "CtxMnu"

    ''' <summary>
    ''' Rechecks the selection each time the menu pops up, since it may have changed after the last
    ''' PVKlawisze call.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnu.Popup
        CtxMnuOpen.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuDelete.Enabled = (ListV.SelectedItems.Count = 1)
    End Sub

    Private Sub CtxMnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "TBar"

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lItemPlatnikLokalu As CPlatnikLokalu
        Dim lColPlatnicyLokalu As CPlatnicyLokalu
        Dim lItemLast As CPlatnikLokalu

        lColPlatnicyLokalu = CType(Item, CPlatnicyLokalu)

        Select Case lStrTag
            Case "NEW"
                ' A new entry starts the day after the last entry ends. For example, if the last
                ' DataDo is day D, the new DataOd is D+1. With an empty collection, the new entry
                ' keeps its default dates.
                lItemLast = CType(lColPlatnicyLokalu.LastItem, CPlatnikLokalu)
                If IsNothing(lItemLast) Then
                    lItemPlatnikLokalu = New CPlatnikLokalu(lColPlatnicyLokalu.Parent)
                Else
                    ' A last entry whose DataDo reaches the picker's maximum is open-ended. Adding
                    ' is refused until its end date is changed.
                    If lItemLast.DataDo.Date >= DateTimePicker.MaxDateTime.Date Then
                        MsgBox("W pierwszej kolejności zmień ""datę do"" poprzedniej osobie!", MsgBoxStyle.Exclamation, "Nowy płatnik")
                        Exit Sub
                    End If
                    lItemPlatnikLokalu = New CPlatnikLokalu(lColPlatnicyLokalu.Parent)
                    lItemPlatnikLokalu.DataOd = lItemLast.DataDo.AddDays(1).Date
                End If

                ' Only one child form can exist at a time, so the click does nothing while one is
                ' open. The end date stays locked for a new entry.
                If IsNothing(fPlatnikLokalu) And Not IsNothing(lItemPlatnikLokalu) Then
                    fPlatnikLokalu = New frmPlatnikLokalu()
                    fPlatnikLokalu.Item = lItemPlatnikLokalu
                    fPlatnikLokalu.Show()
                    fPlatnikLokalu.PVSetFocus("DEFAULT")
                    fPlatnikLokalu.DtDataDo.Enabled = False
                End If

            Case "OPEN"
                If IsNothing(fPlatnikLokalu) Then
                    fPlatnikLokalu = New frmPlatnikLokalu()
                    ' Passes the collection entry at the selected row's position, which relies on
                    ' FillListV keeping the same order.
                    fPlatnikLokalu.Item = lColPlatnicyLokalu.Item(ListV.SelectedItems(0).Index)
                    fPlatnikLokalu.Show()
                    fPlatnikLokalu.PVSetFocus("DEFAULT")
                End If

            Case "DELETE"
                lItemPlatnikLokalu = CType(lColPlatnicyLokalu.Item(ListV.SelectedItems(0).Index), CPlatnikLokalu)
                ' The confirmation defaults to No. The entry is removed and the list rebuilt only
                ' on Yes.
                If MsgBox("Uwaga! W przypadku gdy dla płatnika dokonywano opercji naliczeń lub rozliczeń jego usunięcie może powodować w przyszłości błędne działanie programu!" & vbCrLf & "Czy mimo tego chcesz usunąć z listy płatników: " & lItemPlatnikLokalu.Platnik.Nazwa & "?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                    lColPlatnicyLokalu.Remove(lItemPlatnikLokalu)
                    FillListV()
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub TBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        PVButtonClick(CType(e.Button.Tag, String))
    End Sub

#End Region

#Region "fPlatnikLokalu events"
    Private WithEvents fPlatnikLokalu As frmPlatnikLokalu

    Private Sub fPlatnikLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPlatnikLokalu.PVFormEvent
        Dim lColPlatnicyLokalu As CPlatnicyLokalu
        Dim lPlatnikLokalu As CPlatnikLokalu

        lColPlatnicyLokalu = CType(Item, CPlatnicyLokalu)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lPlatnikLokalu = CType(e.Item, CPlatnikLokalu)
                ' A non-negative Index marks an existing entry, which is replaced in place. A
                ' negative Index marks a new one, which is added. If it is not first, the previous
                ' entry's DataDo is set to the day before the new DataOd (D+1 gives D), closing
                ' the earlier range.
                If lPlatnikLokalu.Index >= 0 Then
                    lColPlatnicyLokalu.Item(lPlatnikLokalu.Index) = lPlatnikLokalu
                Else
                    lColPlatnicyLokalu.Add(lPlatnikLokalu)
                    If lPlatnikLokalu.Index > 0 Then
                        CType(lColPlatnicyLokalu.Item(lPlatnikLokalu.Index - 1), CPlatnikLokalu).DataDo = lPlatnikLokalu.DataOd.AddDays(-1)
                    End If
                End If
                FillListV()
                ' Reselects the saved entry by its Index, which matches its row after the rebuild.
                ListV.Items(lPlatnikLokalu.Index).Selected = True
                ListV.Items(lPlatnikLokalu.Index).Focused = True
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference lets NEW and OPEN open a child form again.
                fPlatnikLokalu = Nothing
        End Select
    End Sub

#End Region

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub

End Class
