' Edits a CWzorzecPoza: two text boxes hold its Nazwa and NazwaKwoty, and ListV shows its Zapisy
' entries as account number, factor and description. The toolbar opens a single child
' frmZapisWzorcaPoza to create or edit an entry. That form's PVFormEvent writes the OK result back
' into Zapisy and clears the child reference on close. Every refill of the list ends in
' PVKlawisze, so button states follow the current selection and validation.
Option Explicit On
Option Strict On

Public NotInheritable Class frmWzorzecPoza
    Inherits torlerel.frmBaseDbItem

    Private WithEvents fZapisWzorcaPoza As frmZapisWzorcaPoza

    Protected Overrides Sub PVFillForm()
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)

        TxtNazwa.Text = lWzorzec.Nazwa
        TxtNazwaKwoty.Text = lWzorzec.NazwaKwoty

        ' FillListV also calls PVKlawisze, so buttons are set once the form is filled.
        Me.FillListV()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)
        lWzorzec.Nazwa = TxtNazwa.Text
        lWzorzec.NazwaKwoty = TxtNazwaKwoty.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)


        ' Delete is allowed only for the last row when exactly one row is selected, e.g. with 3
        ' rows only index 2.
        Me.TBarBtOpen.Enabled = (ListV.SelectedItems.Count() = 1)
        Me.TBarBtDelete.Enabled = (ListV.SelectedItems.Count() = 1 AndAlso ListV.SelectedItems.Item(0).Index = ListV.Items.Count - 1)

        ' OK and Save stay disabled until PVValidateForm passes.
        Dim lRet As Boolean = Me.PVValidateForm.BResult
        Me.BtOk.Enabled = lRet
        Me.BtSave.Enabled = lRet
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True

        ' Trimming makes a whitespace-only entry such as "  " count as blank.
        If Trim(Me.TxtNazwa.Text) = "" Then lRet = False
        If Trim(Me.TxtNazwaKwoty.Text) = "" Then lRet = False

        Return New CRet(lRet)
    End Function

    ''' <summary>
    ''' Rebuilds ListV from Zapisy in collection order and selects the row whose index equals
    ''' lIntIndex; the default -1 matches no row.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lIntIndex As Integer = -1)
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)

        Me.ListV.Items.Clear()
        ListV.SmallImageList = Me.ImgListV

        For Each lZapisWz As CZapisWzorcaPoza In lWzorzec.Zapisy
            Dim lListItem As ListViewItem = Me.ListV.Items.Add(lZapisWz.NrKonta)
            ' Shows four decimals, e.g. 1.5 becomes 1.5000, with the current culture's decimal
            ' separator.
            lListItem.SubItems.Add(Format(lZapisWz.Wskaznik, "0.0000"))
            lListItem.SubItems.Add(lZapisWz.Opis)
            lListItem.ImageIndex = 0

            If lListItem.Index = lIntIndex Then
                lListItem.Selected = True
                lListItem.Focused = True
            End If
        Next lZapisWz

        Me.PVKlawisze()
    End Sub

    Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)
        Select Case CStr(e.Button.Tag)
            Case "NEW"
                ' Only one child form may be open; clicks are ignored until the close event clears
                ' fZapisWzorcaPoza.
                If IsNothing(Me.fZapisWzorcaPoza) Then
                    Dim lZapis As New CZapisWzorcaPoza(lWzorzec)
                    Me.fZapisWzorcaPoza = New frmZapisWzorcaPoza
                    Me.fZapisWzorcaPoza.Item = lZapis
                    Me.fZapisWzorcaPoza.Show()
                    Me.fZapisWzorcaPoza.PVSetFocus("DEFAULT")
                End If
            Case "OPEN"
                If IsNothing(Me.fZapisWzorcaPoza) Then
                    Me.fZapisWzorcaPoza = New frmZapisWzorcaPoza
                    ' The row index maps straight to Zapisy because FillListV adds rows in
                    ' collection order.
                    Me.fZapisWzorcaPoza.Item = lWzorzec.Zapisy.Item(Me.ListV.SelectedItems.Item(0).Index)
                    Me.fZapisWzorcaPoza.Show()
                    Me.fZapisWzorcaPoza.PVSetFocus("DEFAULT")
                End If
            Case "DELETE"
                ' Repeats the PVKlawisze check, so only the last entry can be removed.
                If Me.ListV.SelectedItems.Count() = 1 AndAlso Me.ListV.SelectedItems.Item(0).Index = Me.ListV.Items.Count - 1 Then
                    lWzorzec.Zapisy.RemoveAt(Me.ListV.SelectedItems.Item(0).Index)
                    Me.FillListV()
                End If
        End Select
    End Sub

    Private Sub fZapisWzorcaPoza_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZapisWzorcaPoza.PVFormEvent
        Dim lWzorzec As CWzorzecPoza = DirectCast(Me.Item, CWzorzecPoza)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fZapisWzorcaPoza = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lZapis As CZapisWzorcaPoza = DirectCast(e.Item, CZapisWzorcaPoza)
                ' A non-negative Index replaces the entry at that position, otherwise the entry is
                ' appended. FillListV then reselects the row at lZapis.Index, if one exists.
                If lZapis.Index >= 0 Then
                    lWzorzec.Zapisy.Item(lZapis.Index) = lZapis
                Else
                    lWzorzec.Zapisy.Add(lZapis)
                End If
                Me.FillListV(lZapis.Index)
        End Select
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        ' Keeps Open and Delete in step with the selection.
        Me.PVKlawisze()
    End Sub
End Class
