''' <summary>
''' Edits one cost allocation key: its name in a text box and its list of components in a list view,
''' both loaded from and written back to the base form's Item. Component changes go straight into
''' the key's Skladniki collection, while the name is copied back only through PVFillObject. Adding
''' a component is a two-step exchange: the context menu opens the application's shared component
''' form, and that form's PVFormEvent later delivers the pick or its closing to this window. The
''' list view is rebuilt after every change so that row positions keep matching the collection's
''' order.
''' </summary>
Public NotInheritable Class frmKluczPodzialowyKosztow
    Inherits frmBaseDbItem



    Private WithEvents fSkladniki As frmSkladniki


    ''' <summary>
    ''' One handler serves both context menu items and tells them apart by their Tag, so both must
    ''' be attached here and detached again on close.
    ''' </summary>
    Private Sub frmKluczPodzialowyKosztow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListVSkladniki.ContextMenu = CtxMnuListV
        AddHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
        AddHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
    End Sub

    Private Sub frmKluczPodzialowyKosztow_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
        RemoveHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
        ' Detach from the shared form so its later picks do not reach this window.
        fSkladniki = Nothing
    End Sub

    ''' <summary>
    ''' Called by the base form to show the item; the window title takes the key's FriendName.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)

        Me.Text = xKlucz.FriendName
        Me.TxtNazwa.Text = xKlucz.Nazwa

        FillListV()

    End Sub

    ''' <summary>
    ''' Rows are added in the collection's own order, which lets the DELETE branch map a row's Index
    ''' straight back to a collection item.
    ''' </summary>
    Private Sub FillListV()

        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)

        Dim xLItem As ListViewItem

        Dim xSk As CSkladnikKluczaPodzialowegoKosztow = Nothing

        ListVSkladniki.Items.Clear()

        For Each xSk In xKlucz.Skladniki
            xLItem = ListVSkladniki.Items.Add(xSk.Skladnik.Nazwa)
            xLItem.ImageIndex = 2
        Next
    End Sub

    ''' <summary>
    ''' Selects and focuses a row either by the Id in its CTag (when lId &gt; 0) or by position, and
    ''' returns True only if one of these succeeds. For example, with three rows and lIndex 2 the
    ''' third row is chosen, while lIndex 3 falls through to the fallback below.
    ''' </summary>
    Private Function SetListVFocus(ByVal lObjListV As ListView, ByVal lIndex As Integer, ByVal lId As Integer) As Boolean

        Dim xRetVal As Boolean = False

        If lId > 0 And lObjListV.Items.Count > 1 Then

            Dim xItemLV As ListViewItem
            Dim lObjTAG As CTag

            For Each xItemLV In lObjListV.Items

                If Not IsNothing(xItemLV.Tag) Then

                    lObjTAG = xItemLV.Tag

                    If lObjTAG.Id = lId Then
                        lObjListV.SelectedItems.Clear()
                        xItemLV.Selected = True
                        xItemLV.Focused = True
                        xRetVal = True
                    End If
                End If
            Next
        Else
            ' Both branches require at least two rows, so a single-row list always reaches the
            ' fallback and returns False.
            If lObjListV.Items.Count > 1 And lIndex <= lObjListV.Items.Count - 1 Then
                lObjListV.SelectedItems.Clear()
                lObjListV.Items.Item(lIndex).Selected = True
                lObjListV.Items.Item(lIndex).Focused = True
                xRetVal = True
            End If
        End If

        ' Fallback: the first row is selected, or on an empty list only the control gets focus.
        If Not xRetVal Then


            If lObjListV.Items.Count > 0 Then
                lObjListV.Items(0).Selected = True
                lObjListV.Items(0).Focused = True
            Else
                lObjListV.Focus()
            End If
        End If

        Return xRetVal

    End Function

    ''' <summary>
    ''' Only the name needs copying, since components were already added to or removed from the
    ''' collection.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)

        xKlucz.Nazwa = TxtNazwa.Text
    End Sub

    ''' <summary>
    ''' OK and Save follow validation, so both stay disabled while the name is blank.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lValidate As Boolean
        Dim xRet As CRet

        xRet = PVValidateForm()
        lValidate = xRet.BResult
        Me.BtOk.Enabled = lValidate
        Me.BtSave.Enabled = lValidate
    End Sub


    Protected Overrides Function PVValidateForm() As CRet
        Dim xRetVal As Boolean = True


        ' Trim makes a name made only of spaces count as blank.
        If Trim(TxtNazwa.Text) = "" Then
            xRetVal = False
        End If

        Return New CRet(xRetVal)

    End Function

    Private Sub CtxMnuListV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup

        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)

        ' Components can only be edited once the key has an Id above zero; Delete also needs a
        ' selected row.
        CtxMnuListVNew.Enabled = xKlucz.Id > 0
        CtxMnuListVDelete.Enabled = ListVSkladniki.SelectedItems.Count > 0 And xKlucz.Id > 0
    End Sub


    Private Sub CtxMnuListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim xItem As PVContextMenu.CMenuItem = sender
        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)


        Dim xSK As CSkladnikKluczaPodzialowegoKosztow = Nothing


        Select Case xItem.Tag

            Case "NEW"
                ' The shared form instance is assigned to the WithEvents field, which subscribes
                ' this window to its events.
                fSkladniki = MdlMain.ObjApp.fSkladniki
                fSkladniki.Show()
                fSkladniki.SetFocus()

            Case "DELETE"
                If MsgBox("Usunąć: " & ListVSkladniki.SelectedItems(0).Text & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then

                    ' Uses the row's position as the collection index, which relies on FillListV's
                    ' ordering.
                    xSK = xKlucz.Skladniki.Item(ListVSkladniki.SelectedItems.Item(0).Index)

                    If Not IsNothing(xSK) Then
                        xKlucz.Skladniki.Remove(xSK)
                        FillListV()
                    End If
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Receives picks and closing notices from the shared component form.
    ''' </summary>
    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent

        Dim xKlucz As CKluczPodzialowyKosztow = DirectCast(Me.Item, CKluczPodzialowyKosztow)


        Dim xSkladnik As CSkladnik
        Dim xSK As CSkladnikKluczaPodzialowegoKosztow = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                xSkladnik = e.Item

                If Not IsNothing(xKlucz.Skladniki.ExistSkladnik(xSkladnik)) Then
                    xSK = New CSkladnikKluczaPodzialowegoKosztow(xKlucz)
                    xSK.Skladnik = xSkladnik
                    xKlucz.Skladniki.Add(xSK)

                    Call FillListV()
                    ' Passing -1 as the Id makes SetListVFocus choose the row by the new entry's
                    ' Index.
                    Call SetListVFocus(ListVSkladniki, xSK.Index, -1)

                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSkladniki = Nothing

        End Select

        ' Button states are recomputed after every event, including the close event.
        PVKlawisze()

    End Sub


End Class
