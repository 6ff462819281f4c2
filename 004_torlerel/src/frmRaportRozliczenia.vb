''' <summary>
''' Edits a CRaportRozliczenia held in MyBase.Item: PVFillForm copies its name, sum flag and
''' positions into the controls, and PVFillObject writes the name and flag back. Toolbar buttons and
''' context-menu items both pass a tag to ButtonClick, which opens a frmPozycjaRaportuRozliczenia
''' for a new or selected position or deletes one after confirmation. When that child form reports
''' OK, the position is added to or replaced in Pozycje, the list is rebuilt and a row is
''' reselected. PVKlawisze is rerun after selection changes and child-form events to keep button
''' states current.
''' </summary>
Public NotInheritable Class frmRaportRozliczenia
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Only one child form is tracked at a time. A later NEW or OPEN overwrites this reference, so
    ''' events are handled only for the latest form.
    ''' </summary>
    Private WithEvents fPozycjaRaportuRozliczenia As frmPozycjaRaportuRozliczenia

    Private Sub frmRaportRozliczenia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListVPoz.ContextMenu = CtxMnuListV

        ' The three menu items share one handler, which dispatches on each item's Tag just as the
        ' toolbar does.
        AddHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
        AddHandler CtxMnuListVOpen.Click, AddressOf CtxMnuListV_Click
        AddHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click

    End Sub


    Protected Overrides Sub PVFillForm()
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        Me.Text = lObjRaport.FriendName

        TxtNazwa.Text = lObjRaport.Nazwa
        ' The report stores the flag as CApp.YesNo, so the checkbox is ticked only for Yes.
        ChkSuma.Checked = lObjRaport.Suma = CApp.YesNo.Yes

        FillListV()

    End Sub

    ''' <summary>
    ''' Rows are rebuilt in the same order as Pozycje. ButtonClick relies on this, because it uses a
    ''' row's Index as the position's index in Pozycje.
    ''' </summary>
    Private Sub FillListV()
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        ListVPoz.Items.Clear()
        ListVPoz.SmallImageList = ImgListV

        For Each lObjPoz As CPozycjaRaportuRozliczenia In lObjRaport.Pozycje
            With ListVPoz.Items.Add(lObjPoz.Nazwa)
                ' Each row shows the account as number and name joined by " - ", then the amount
                ' type and the period type.
                .SubItems.Add(lObjPoz.Konto.NrKonta & " - " & lObjPoz.Konto.Nazwa)
                .SubItems.Add(lObjPoz.TypKwotyAsString())
                .SubItems.Add(lObjPoz.TypOkresuAsString())

                .ImageIndex = 0
            End With
        Next

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        lObjRaport.Nazwa = TxtNazwa.Text
        lObjRaport.Suma = IIf(ChkSuma.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

    End Sub


    Protected Overrides Sub PVKlawisze()
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        ' Positions can be added or changed only once the report has an Id greater than 0. Open
        ' and Delete also need a selected row.
        TBarListVPozBtNew.Enabled = (lObjRaport.Id > 0)
        TBarListVPozBtOpen.Enabled = (ListVPoz.SelectedItems.Count > 0 And lObjRaport.Id > 0)
        TBarListVPozBtDelete.Enabled = (ListVPoz.SelectedItems.Count > 0 And lObjRaport.Id > 0)

        ' OK and Save follow PVValidateForm, so they stay disabled while the name is blank.
        If PVValidateForm.BResult Then
            BtOk.Enabled = True
            BtSave.Enabled = True
        Else
            BtOk.Enabled = False
            BtSave.Enabled = False
        End If

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBoolRes As Boolean = True

        ' The name is trimmed, so a name made only of spaces also fails.
        If Trim(TxtNazwa.Text) = "" Then lBoolRes = False

        Return New CRet(lBoolRes)

    End Function

    Private Sub TBarListVPoz_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs) Handles TBarListVPoz.ButtonClick
        ButtonClick(e.Button.Tag)

    End Sub

    ''' <summary>
    ''' Handles the tags "NEW", "OPEN" and "DELETE"; any other tag does nothing. It returns a
    ''' default CRet in every case.
    ''' </summary>
    Private Function ButtonClick(ByVal lStrTag As String) As CRet
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)
        Dim lObjRet As New CRet()

        Select Case lStrTag
            Case "NEW"
                ' The new position is created with the report as its constructor argument and
                ' handed to the child form. It joins Pozycje only when the child form raises
                ' FORM_EVENT_OK.
                Dim lObjPoz As New CPozycjaRaportuRozliczenia(MyBase.Item)
                fPozycjaRaportuRozliczenia = New frmPozycjaRaportuRozliczenia
                If Not IsNothing(lObjPoz) Then
                    fPozycjaRaportuRozliczenia.Item = lObjPoz
                    fPozycjaRaportuRozliczenia.Show()
                    fPozycjaRaportuRozliczenia.PVSetFocus("DEFAULT")
                End If
            Case "OPEN"
                ' Uses the first selected row. The calling controls enable this action only when a
                ' row is selected.
                Dim lObjPoz As CPozycjaRaportuRozliczenia = DirectCast(lObjRaport.Pozycje.Item(ListVPoz.SelectedItems(0).Index), CPozycjaRaportuRozliczenia)
                fPozycjaRaportuRozliczenia = New frmPozycjaRaportuRozliczenia
                If Not IsNothing(lObjPoz) Then
                    fPozycjaRaportuRozliczenia.Item = lObjPoz
                    fPozycjaRaportuRozliczenia.Show()
                    fPozycjaRaportuRozliczenia.PVSetFocus("DEFAULT")
                End If
            Case "DELETE"
                ' DefaultButton2 makes "No" the default answer.
                If MsgBox("Usunąć: " & ListVPoz.SelectedItems(0).Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                    Dim lObjPoz As CPozycjaRaportuRozliczenia = DirectCast(lObjRaport.Pozycje.Item(ListVPoz.SelectedItems(0).Index), CPozycjaRaportuRozliczenia)
                    If Not IsNothing(lObjPoz) Then
                        lObjRaport.Pozycje.Remove(lObjPoz)
                        FillListV()
                    End If
                End If
        End Select

        Return lObjRet

    End Function

    ''' <summary>
    ''' Applies the same enabling rules as PVKlawisze, evaluated when the menu opens.
    ''' </summary>
    Private Sub CtxMnuListV_Popup(sender As Object, e As EventArgs) Handles CtxMnuListV.Popup
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        CtxMnuListVNew.Enabled = (lObjRaport.Id > 0)
        CtxMnuListVOpen.Enabled = (ListVPoz.SelectedItems.Count > 0 And lObjRaport.Id > 0)
        CtxMnuListVDelete.Enabled = (ListVPoz.SelectedItems.Count > 0 And lObjRaport.Id > 0)

    End Sub

    Private Sub CtxMnuListV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lMnuItem As PVContextMenu.CMenuItem = DirectCast(sender, PVContextMenu.CMenuItem)
        ButtonClick(lMnuItem.Tag)

    End Sub

    ''' <summary>
    ''' Selects a row by the Id in its CTag if lId is greater than 0, otherwise by position. If
    ''' neither succeeds, it selects the first row, or focuses the empty list.
    ''' </summary>
    Private Function SetListVFocus(ByVal lObjListV As System.Windows.Forms.ListView, ByVal lIndex As Integer, ByVal lId As Integer) As Boolean
        Dim lBoolRet As Boolean = False

        If lId > 0 And lObjListV.Items.Count > 1 Then
            Dim lObjTag As CTag
            For Each lObjItem As System.Windows.Forms.ListViewItem In lObjListV.Items
                If Not IsNothing(lObjItem.Tag) Then
                    lObjTag = lObjItem.Tag
                    If lObjTag.Id = lId Then
                        lObjListV.SelectedItems.Clear()
                        lObjItem.Selected = True
                        lObjItem.Focused = True
                        lBoolRet = True
                    End If
                End If
            Next lObjItem

        Else
            ' Example with 3 rows: lIndex 2 gives Count-1 = 2 >= 2, so row 2 is selected. lIndex 5
            ' fails here, and row 0 is selected below. With a single row this branch is skipped,
            ' and row 0 is selected below.
            If lObjListV.Items.Count > 1 And (lObjListV.Items.Count - 1) >= lIndex Then
                lObjListV.SelectedItems.Clear()
                lObjListV.Items(lIndex).Selected = True
                lObjListV.Items(lIndex).Focused = True
                lBoolRet = True
            End If
        End If

        If lBoolRet = False Then
            If lObjListV.Items.Count > 0 Then
                lObjListV.Items(0).Selected = True
                lObjListV.Items(0).Focused = True
            Else
                lObjListV.Focus()
            End If

        End If

        Return lBoolRet

    End Function


    Private Sub fPozycjaRaportuRozliczenia_PVFormEvent(sender As Form, e As CFormEvent) Handles fPozycjaRaportuRozliczenia.PVFormEvent
        Dim lObjRaport As CRaportRozliczenia = DirectCast(MyBase.Item, CRaportRozliczenia)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjPoz As CPozycjaRaportuRozliczenia = DirectCast(e.Item, CPozycjaRaportuRozliczenia)
                ' A negative Index marks a position not yet in Pozycje. Otherwise the position
                ' replaces the entry at that index.
                If lObjPoz.Index < 0 Then
                    lObjRaport.Pozycje.Add(lObjPoz)
                Else
                    lObjRaport.Pozycje.Item(lObjPoz.Index) = lObjPoz
                End If
                FillListV()
                ' lId is -1, so the row is chosen by the position's Index.
                SetListVFocus(ListVPoz, lObjPoz.Index, -1)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference detaches the WithEvents handler from the closed form.
                fPozycjaRaportuRozliczenia = Nothing
        End Select

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Keeps the Open and Delete buttons in step with the current selection.
    ''' </summary>
    Private Sub ListVPoz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVPoz.SelectedIndexChanged
        PVKlawisze()

    End Sub
End Class
