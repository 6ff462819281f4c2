' Edits one position of a template, made of a sort value, a name and a list of entries (Zapisy)
' shown in ListV. The form copies the position into its text boxes and back on save. The toolbar
' adds, opens or deletes entries, and only one child editor form can be open at a time. When that
' editor reports OK, its entry replaces the entry at the same index, or is appended if its index
' is negative. The list is then rebuilt, and the buttons are re-evaluated after each rebuild and
' each change of selection.
#Region "Imports"
Imports System.Windows.Forms
#End Region 'Imports

Public NotInheritable Class frmPozycjaWzorcaDokKsef

    ''' <summary>
    ''' The single open child editor. New and Open do nothing while it is set, and its close event
    ''' resets it to Nothing.
    ''' </summary>
    Private WithEvents fZapisWzorcaDokKsef As FrmZapisWzorcaDokKsef

    Protected Overrides Sub PVFillForm()
        Dim lPozycja As CPozycjaWzorcaDokKsef

        lPozycja = Item

        TxtSort.Text = lPozycja.Sort
        TxtNazwa.Text = lPozycja.Nazwa

        FillListV()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lPozycja As CPozycjaWzorcaDokKsef

        lPozycja = Item

        lPozycja.Sort = TxtSort.Text
        lPozycja.Nazwa = TxtNazwa.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lPozycja As CPozycjaWzorcaDokKsef
        Dim lEnabled As Boolean

        lPozycja = Item

        ' Open and Delete work on one row by its index, so they need exactly one selected row.
        TBarBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
        TBarBtDelete.Enabled = (ListV.SelectedItems.Count = 1)

        ' OK and Save follow validation, so an empty name or a bad sort value disables both.
        lEnabled = PVValidateForm().BResult
        BtOk.Enabled = lEnabled
        BtSave.Enabled = lEnabled
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lOK As Boolean

        lOK = True

        If Trim(TxtNazwa.Text) = "" Then lOK = False
        ' Sort must be numeric and fit in Integer by magnitude, so "3000000000" fails, and so does
        ' "-2147483648", because its absolute value exceeds Integer.MaxValue.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lOK = False

        PVValidateForm = New CRet(lOK)
    End Function

    ''' <summary>
    ''' lIntIndex selects and focuses the row at that position after the rebuild. The default of -1
    ''' matches no row.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lIntIndex As Integer = -1)
        Dim lPozycja As CPozycjaWzorcaDokKsef
        Dim lZapis As CZapisWzorcaDokKsef
        Dim lLVItem As ListViewItem
        Dim lstr As String = ""

        lPozycja = Item

        ListV.Items.Clear()
        ListV.SmallImageList = ImgListV

        For Each lZapis In lPozycja.Zapisy
            lLVItem = ListV.Items.Add(lZapis.NrKonta)
            If lZapis.Strona = CApp.WnMa.Wn Then
                lLVItem.SubItems.Add("Wn")
            Else
                lLVItem.SubItems.Add("Ma")
            End If
            If lZapis.TypFiltra Then
                lLVItem.SubItems.Add(lZapis.Filtr)
            Else
                lLVItem.SubItems.Add("")
            End If
            lstr = ""
            ' Builds the amount text by joining each amount type with " + " and appending only
            ' multipliers other than 1. For example, a multiplier of 0.5 gives "<type> * 0.5", and
            ' 2 gives "<type> * 2.0".
            For Each lKwota As CKwotaZapisuWzorcaDokKsef In lZapis.Kwoty
                If lstr <> "" Then lstr = lstr & " + "
                lstr = lstr & CKwotaZapisuWzorcaDokKsef.TypKwotyAsString(lKwota.TypKwoty)
                If lKwota.Mnoznik1 <> 1 Then lstr = lstr + " * " + Format(lKwota.Mnoznik1, "0.0#####")
                If lKwota.Mnoznik2 <> 1 Then lstr = lstr + " * " + Format(lKwota.Mnoznik2, "0.0#####")
            Next
            lLVItem.SubItems.Add(lstr)
            lLVItem.ImageIndex = 0

            If lLVItem.Index = lIntIndex Then
                lLVItem.Selected = True
                lLVItem.Focused = True
            End If
        Next

        ' Clearing and refilling the list changes the selection, so the button states are
        ' recomputed here.
        Call PVKlawisze()
    End Sub

    Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        Dim lPozycja As CPozycjaWzorcaDokKsef
        Dim lZapis As CZapisWzorcaDokKsef

        lPozycja = Item

        Select Case CStr(e.Button.Tag)
            Case "NEW"
                If IsNothing(fZapisWzorcaDokKsef) Then
                    ' A new entry takes the side opposite to the first existing entry. With no
                    ' entries it keeps its default side.
                    lZapis = New CZapisWzorcaDokKsef(lPozycja)
                    If lPozycja.Zapisy.Count > 0 Then
                        Select Case CType(lPozycja.Zapisy.FirstItem, CZapisWzorcaDokKsef).Strona
                            Case CApp.WnMa.Wn
                                lZapis.Strona = CApp.WnMa.Ma
                            Case CApp.WnMa.Ma
                                lZapis.Strona = CApp.WnMa.Wn
                            Case Else
                        End Select
                    End If
                    fZapisWzorcaDokKsef = New FrmZapisWzorcaDokKsef
                    fZapisWzorcaDokKsef.Item = lZapis
                    fZapisWzorcaDokKsef.Show()
                    fZapisWzorcaDokKsef.PVSetFocus("DEFAULT")
                    ' The side can only be chosen while the position has no entries.
                    fZapisWzorcaDokKsef.CboStrona.Enabled = (lPozycja.Zapisy.Count = 0)
                End If

            Case "OPEN"
                If IsNothing(fZapisWzorcaDokKsef) Then
                    fZapisWzorcaDokKsef = New FrmZapisWzorcaDokKsef
                    ' Rows are added in collection order, so a row's index is also the entry's
                    ' index in Zapisy.
                    fZapisWzorcaDokKsef.Item = lPozycja.Zapisy(ListV.SelectedItems(0).Index)
                    fZapisWzorcaDokKsef.Show()
                    fZapisWzorcaDokKsef.PVSetFocus("DEFAULT")
                    fZapisWzorcaDokKsef.CboStrona.Enabled = (lPozycja.Zapisy.Count = 0)
                End If

            Case "DELETE"
                If ListV.SelectedItems.Count = 1 Then
                    lPozycja.Zapisy.RemoveAt(ListV.SelectedItems(0).Index)
                    FillListV()
                End If

            Case Else

        End Select

    End Sub

    Private Sub fZapisWzorcaDokKsef_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZapisWzorcaDokKsef.PVFormEvent
        Dim lPozycja As CPozycjaWzorcaDokKsef

        lPozycja = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference lets the toolbar open another editor.
                fZapisWzorcaDokKsef = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lZapis As CZapisWzorcaDokKsef
                lZapis = e.Item
                ' A non-negative Index marks an existing entry, which is replaced in place instead
                ' of being added again.
                If lZapis.Index >= 0 Then
                    lPozycja.Zapisy.Item(lZapis.Index) = lZapis
                Else
                    lPozycja.Zapisy.Add(lZapis)
                End If
                FillListV(lZapis.Index)
        End Select
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
