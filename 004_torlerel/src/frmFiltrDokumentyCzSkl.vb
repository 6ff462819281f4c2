' Edits a document filter whose scope is all documents, selected components or selected component
' sets. The form sets a radio button from the filter's Zakres, and FillListV rebuilds the list
' from the collection that matches the chosen mode. Items are added by picking them in shared list
' forms taken from MdlMain.ObjApp, whose OK events append to the filter. Items are removed by list
' index after confirmation. PVKlawisze ties button availability to PVValidateForm, and
' PVFillObject writes the chosen mode back to the filter.
Imports torlerel.frmBaseListV
Imports PVDatabase
Imports PVCompItems

Public Class frmFiltrDokumentyCzSkl
  Inherits torlerel.frmBaseItem

  '---------------------------------------------------------------
  Protected Overrides Sub PVFillForm()
    ' If Zakres holds none of the three values, no radio button is set here and the buttons keep
    ' their current state.
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    Select Case a_Filtr.Zakres
      Case CFiltrDokumentyCzSkl.eZakres.All
        Me.RbAll.Checked = True
      Case CFiltrDokumentyCzSkl.eZakres.WybraneSkladniki
        Me.RbWybraneSkl.Checked = True
      Case CFiltrDokumentyCzSkl.eZakres.WybraneZestawy
        Me.RbWybraneZest.Checked = True
    End Select

    ' Called explicitly because setting a radio button that is already checked raises no
    ' CheckedChanged, so the list and caption would not otherwise be rebuilt.
    FillListV()

    Me.Text = a_Filtr.FrienName

  End Sub
  '---------------------------------------------------------------
  Protected Overrides Sub PVFillObject()
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    ' The three checks run in order, so the last checked button wins. If none is checked, Zakres
    ' keeps its previous value.
    If Me.RbAll.Checked = True Then
      a_Filtr.Zakres = CFiltrDokumentyCzSkl.eZakres.All
    End If

    If Me.RbWybraneSkl.Checked = True Then
      a_Filtr.Zakres = CFiltrDokumentyCzSkl.eZakres.WybraneSkladniki
    End If

    If Me.RbWybraneZest.Checked = True Then
      a_Filtr.Zakres = CFiltrDokumentyCzSkl.eZakres.WybraneZestawy
    End If

  End Sub
  '---------------------------------------------------------------
  Protected Overrides Sub PVKlawisze()
    Dim a_Enabled As Boolean = True

    ' The toolbar and list can be used only in the two selection modes. In All mode FillListV
    ' leaves the list empty anyway.
    Me.TBar.Enabled = Me.RbWybraneSkl.Checked Or Me.RbWybraneZest.Checked
    Me.ListV.Enabled = Me.RbWybraneSkl.Checked Or Me.RbWybraneZest.Checked

    ' Delete needs exactly one selected row, because the toolbar handler reads
    ' SelectedItems(0).Index.
    Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1)
    ' The same validation result gates both OK and Save, so a selection mode with an empty list
    ' cannot be confirmed.
    a_Enabled = PVValidateForm.BResult
    Me.BtOk.Enabled = a_Enabled
    Me.BtSave.Enabled = a_Enabled

  End Sub
  '---------------------------------------------------------------
  Protected Overrides Function PVValidateForm() As CRet
    Dim a_Val As Boolean = True
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    ' For example, selected components with 0 rows gives False, while All mode is always valid.
    If Me.RbWybraneSkl.Checked = True And Me.ListV.Items.Count = 0 Then a_Val = False
    If Me.RbWybraneZest.Checked = True And Me.ListV.Items.Count = 0 Then a_Val = False

    Return New CRet(a_Val)

  End Function
  '---------------------------------------------------------------
  Private Sub FillListV()
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)
    Dim a_Lvi As ListViewItem
    Dim a_Item As CBaseDbObject

    ' Rows are added in collection order, so a row's Index equals its position in the filter
    ' collection, which the delete handler relies on. Each Tag wraps the item's Id in a CTag.
    Me.ListV.Items.Clear()

    If Me.RbWybraneSkl.Checked = True Then
      Me.GBoxListV.Text = "Wybrane składniki"
      For Each a_Item In a_Filtr.Skladniki.Collection
        a_Lvi = Me.ListV.Items.Add(a_Item.ToText)
        a_Lvi.Tag = New CTag(a_Item.Id)
      Next
    ElseIf Me.RbWybraneZest.Checked = True Then
      Me.GBoxListV.Text = "Wybrane zestawy składników"
      For Each a_Item In a_Filtr.Zestawy.Collection
        a_Lvi = Me.ListV.Items.Add(a_Item.ToText)
        a_Lvi.Tag = New CTag(a_Item.Id)
      Next
    Else
      Me.GBoxListV.Text = ""
    End If

    ' Button states are refreshed after every rebuild, including rebuilds after adds and deletes.
    PVKlawisze()

  End Sub
  '-------------------------------------------------------------------------------------
  Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    ' Toolbar buttons are told apart by their Tag strings.
    Select Case CStr(e.Button.Tag)
      Case "NEW"

        If Me.RbWybraneSkl.Checked = True Then
          'Wywoław formatkę listy wybranych składników
          Me.fSkladniki = MdlMain.ObjApp.fSkladniki
          Me.fSkladniki.Show()
          Me.fSkladniki.Focus()
        ElseIf Me.RbWybraneZest.Checked = True Then
          'Wywoław formatkę listy wybranych zestawów
          Me.fZestawySkladnikow = MdlMain.ObjApp.fZestawySkladnikow
          Me.fZestawySkladnikow.Show()
          Me.fZestawySkladnikow.Focus()
        End If

      Case "DELETE"

        If Me.RbWybraneSkl.Checked = True Then
          If Me.ListV.SelectedItems.Count = 1 Then
            ' The row index is used directly as the collection index, which holds because the list
            ' is rebuilt after every change.
            If MsgBox("Usunąć z listy składnik " & a_Filtr.Skladniki.Collection(Me.ListV.SelectedItems(0).Index).ToText & " ?", MsgBoxStyle.YesNo, "Kryteria - usuwanie składnika") = MsgBoxResult.Yes Then
              a_Filtr.Skladniki.Collection.Remove(a_Filtr.Skladniki.Collection(Me.ListV.SelectedItems(0).Index))
              FillListV()
            End If
          End If
        ElseIf Me.RbWybraneZest.Checked = True Then
          If Me.ListV.SelectedItems.Count = 1 Then
            If MsgBox("Usunąć z listy zestaw składnikow " & a_Filtr.Zestawy.Collection(Me.ListV.SelectedItems(0).Index).ToText & " ?", MsgBoxStyle.YesNo, "Kryteria - usuwanie składnika") = MsgBoxResult.Yes Then
              a_Filtr.Zestawy.Collection.Remove(a_Filtr.Zestawy.Collection(Me.ListV.SelectedItems(0).Index))
              FillListV()
            End If
          End If
        End If

    End Select
  End Sub
  '------------------------------------------------------------------------------------------------------
  Private Sub frmFiltrDokumentyCzSkl_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' Detach from the shared form so its later picks do not reach this window.
    fSkladniki = Nothing
    fZestawySkladnikow = Nothing
  End Sub

  ''' <summary>
  ''' While this field references the shared form, this window receives that form's events. Setting
  ''' it to Nothing detaches the handler.
  ''' </summary>
  Private WithEvents fSkladniki As torlerel.frmSkladniki
  Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim a_Item As CBaseDbObject = e.Item
        Dim a_Enabled As Boolean = True

        ' Duplicates are rejected by Id. For example, with Ids 3 and 7 present, picking 7 adds
        ' nothing, while picking 9 appends it and rebuilds the list.
        For Each a_Skl As CBaseDbObject In a_Filtr.Skladniki.Collection
          If a_Item.Id = a_Skl.Id Then a_Enabled = False
        Next

        If a_Enabled = True Then
          a_Filtr.Skladniki.Collection.Add(a_Item)
          FillListV()
        End If

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        ' When the picker closes, the reference is dropped so this window stops listening.
        Me.fSkladniki = Nothing
    End Select
  End Sub
  '------------------------------------------------------------------------------------------------------
  Private WithEvents fZestawySkladnikow As torlerel.frmZestawySkladnikow
  Private Sub fZestawySkladnikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZestawySkladnikow.PVFormEvent
    Dim a_Filtr As CFiltrDokumentyCzSkl = DirectCast(Me.Item, CFiltrDokumentyCzSkl)

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim a_Item As CBaseDbObject = e.Item
        Dim a_Enabled As Boolean = True

        ' This is the same Id-based duplicate check as for components, applied to component sets.
        For Each a_Zest As CBaseDbObject In a_Filtr.Zestawy.Collection
          If a_Item.Id = a_Zest.Id Then a_Enabled = False
        Next

        If a_Enabled = True Then
          a_Filtr.Zestawy.Collection.Add(a_Item)
          FillListV()
        End If

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        ' Dropping the reference when the set picker closes stops further events reaching this
        ' window.
        Me.fZestawySkladnikow = Nothing
    End Select
  End Sub
  '------------------------------------------------------------------------------------------------------
  Private Sub RbAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbAll.CheckedChanged
    ' Each mode change rebuilds the list. Both collections stay intact on the filter, so switching
    ' back shows the earlier picks again.
    FillListV()
  End Sub
  '------------------------------------------------------------------------------------------------------
  Private Sub RbWybraneSkl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbWybraneSkl.CheckedChanged
    FillListV()
  End Sub
  '------------------------------------------------------------------------------------------------------
  Private Sub RbWybraneZest_CheckedChanged(sender As Object, e As EventArgs) Handles RbWybraneZest.CheckedChanged
    FillListV()
  End Sub

  Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
    ' Keeps the Delete button in step with the current selection.
    PVKlawisze()
  End Sub


End Class
