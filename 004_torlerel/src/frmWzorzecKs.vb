''' <summary>
''' Formularz "Wzorzec księgowania"
''' </summary>
Public NotInheritable Class frmWzorzecKs
    Inherits frmBaseDbItem
    ''' <summary>
    ''' Holds the one open position editor; while it is not Nothing, NEW and OPEN do nothing, and
    ''' the close event clears it.
    ''' </summary>
    Private WithEvents fPozycjaWzorcaKs As frmPozycjaWzorcaKs

    ''' <summary>
    ''' PVFillForm - wstawia dane do formularza
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        Me.TxtNazwa.Text = oWzorzecKs.Nazwa
        Me.TxtNazwaKwoty.Text = oWzorzecKs.NazwaKwoty
        oWzorzecKs.FillCboTypy(Me.CboTyp, oWzorzecKs.Typ)

        FillListV()
    End Sub

    ''' <summary>
    ''' PVFillObject
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        oWzorzecKs.Nazwa = Me.TxtNazwa.Text
        oWzorzecKs.NazwaKwoty = Me.TxtNazwaKwoty.Text
        ' Assumes a type is selected; validation keeps OK and Save disabled while CboTyp has no
        ' selection.
        oWzorzecKs.Typ = CType(DirectCast(Me.CboTyp.SelectedItem, CListItem).Id, CWzorzecKs.ETyp)
    End Sub

    ''' <summary>
    ''' PVKlawisze - włącza/wyłącza klawisze
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        ' Open and Delete act on one row, so they are enabled only when exactly one row is
        ' selected.
        Me.TBarBtOpen.Enabled = (Me.ListV.SelectedItems.Count = 1)
        Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1)

        ' OK and Save follow validation, which runs again on every selection change and list
        ' refill.
        Dim bEnabled As Boolean = (PVValidateForm().BResult)

        Me.BtOk.Enabled = bEnabled
        Me.BtSave.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' PVValidateForm - sprawdza poprawność formularza
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True

        ' Trim makes a name made only of spaces count as empty.
        If Trim(Me.TxtNazwa.Text) = "" Then
            bResult = False
        End If

        If Trim(Me.TxtNazwaKwoty.Text) = "" Then
            bResult = False
        End If

        If IsNothing(Me.CboTyp.SelectedItem) Then
            bResult = False
        End If

        Return New CRet(bResult)
    End Function

    ''' <summary>
    ''' FillListV - wypełnia ListV
    ''' </summary>
    Private Sub FillListV(Optional ByVal lIntIndex As Integer = -1)
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        ' The list is rebuilt in the order of Pozycje, so a row's Index equals the position's
        ' index in Pozycje, which OPEN and DELETE rely on.
        Me.ListV.Items.Clear()
        Me.ListV.SmallImageList = Me.ImgListV

        For Each oPozycjaWzorcaKs As CPozycjaWzorcaKs In oWzorzecKs.Pozycje
            Dim oItem As ListViewItem = Me.ListV.Items.Add(oPozycjaWzorcaKs.Nazwa)
            oItem.ImageIndex = 0

            ' For example, FillListV(2) selects and focuses the third row; the default -1 matches
            ' no row.
            If oItem.Index = lIntIndex Then
                oItem.Selected = True
                oItem.Focused = True
            End If
        Next

        ' Refilling drops the selection, so the buttons are refreshed.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' TBar_ButtonClick
    ''' </summary>
    Private Sub TBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        Select Case CStr(e.Button.Tag)

            Case "NEW"
                If IsNothing(fPozycjaWzorcaKs) Then
                    fPozycjaWzorcaKs = New frmPozycjaWzorcaKs()

                    ' The new position gets this template but is not added to Pozycje until the
                    ' editor raises its OK event.
                    fPozycjaWzorcaKs.Item = New CPozycjaWzorcaKs(oWzorzecKs)
                    fPozycjaWzorcaKs.Show()

                    fPozycjaWzorcaKs.PVSetFocus("DEFAULT")
                End If

            Case "OPEN"
                If IsNothing(fPozycjaWzorcaKs) Then
                    fPozycjaWzorcaKs = New frmPozycjaWzorcaKs()

                    ' The selected row's index picks the matching position, because FillListV adds
                    ' rows in Pozycje order.
                    fPozycjaWzorcaKs.Item = oWzorzecKs.Pozycje(Me.ListV.SelectedItems(0).Index)
                    fPozycjaWzorcaKs.Show()

                    fPozycjaWzorcaKs.PVSetFocus("DEFAULT")
                End If

            Case "DELETE"
                If Me.ListV.SelectedItems.Count > 0 Then
                    ' Removing shifts the later positions down, so the list is refilled to keep
                    ' rows and indexes aligned.
                    oWzorzecKs.Pozycje.RemoveAt(Me.ListV.SelectedItems(0).Index)
                    FillListV()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' fPozycjaWzorcaKs_PVFormEvent
    ''' </summary>
    Private Sub fPozycjaWzorcaKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaWzorcaKs.PVFormEvent
        Dim oWzorzecKs As CWzorzecKs = CType(Item, CWzorzecKs)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference lets NEW or OPEN open another editor.
                fPozycjaWzorcaKs = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim oPozycjaWzorcaKs As CPozycjaWzorcaKs = CType(e.Item, CPozycjaWzorcaKs)

                ' A non-negative Index replaces that slot; otherwise the position is appended.
                If oPozycjaWzorcaKs.Index >= 0 Then
                    oWzorzecKs.Pozycje(oPozycjaWzorcaKs.Index) = oPozycjaWzorcaKs
                Else
                    oWzorzecKs.Pozycje.Add(oPozycjaWzorcaKs)
                End If

                ' Reselects the edited row; for an appended position with a negative Index, no row
                ' is selected.
                FillListV(oPozycjaWzorcaKs.Index)

        End Select
    End Sub

    Private Sub ListV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListV.SelectedIndexChanged
        ' Selection changes the Open and Delete state, so the buttons are re-evaluated.
        PVKlawisze()
    End Sub
End Class
