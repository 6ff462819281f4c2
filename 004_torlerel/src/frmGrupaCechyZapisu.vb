''' <summary>
''' Edits one group of record features held in Me.Item, with its subgroups and each subgroup's
''' features, shown in two linked list views. PVFillForm copies the group name into the text box and
''' fills the subgroup list. Changing the subgroup selection refills the feature list, and every
''' refill ends in PVKlawisze, which enables commands from the current selections and the validation
''' result. Menu and tool strip items pass their tag string to PVButtonClick, which opens child
''' editor dialogs or deletes after confirmation, then refills the affected list. List rows are
''' matched to model objects by position, so each list must be filled in its collection's own order.
''' </summary>
Public NotInheritable Class frmGrupaCechyZapisu
  Inherits frmBaseDbItem

  ''' <summary>
  ''' Child dialog for a subgroup; a new one is created for each new or open command and disposed
  ''' after it closes.
  ''' </summary>
  Private WithEvents fPodgrupaCechyZapisu As frmPodgrupaCechyZapisu
  ''' <summary>
  ''' Child dialog for a single feature, handled the same way as the subgroup dialog.
  ''' </summary>
  Private WithEvents fCechaZapisu As frmCechaZapisu

  Private Sub frmCechyZapisow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' frmBaseDbItem already wires the list menus and tool strips to PVButtonClick.
  End Sub

  ''' <summary>
  ''' Called by the base form to load the model into the controls; the window title comes from
  ''' FriendName rather than from the editable name.
  ''' </summary>
  Protected Overrides Sub PVFillForm()
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Me.Text = lGrupaCech.FriendName
    TxtNazwaGrupy.Text = lGrupaCech.Nazwa
    FillListVPodgrupy()
  End Sub

  ''' <summary>
  ''' Rebuilds the subgroup list in collection order, so a row's Index equals the subgroup's
  ''' position in Podgrupy, which GetAktPodgrupa relies on. lSelectedIndex picks the row to select;
  ''' a value outside 0 to Count-1, such as -1 or any index into an empty list, leaves nothing
  ''' selected.
  ''' </summary>
  Private Sub FillListVPodgrupy(Optional ByVal lSelectedIndex As Integer = 0)
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lPodgrupaCech As CCechaZapisu.CPodgrupaCechyZapisu = Nothing
    Dim lListVItem As ListViewItem = Nothing

    ListVPodgrupy.Items.Clear()
    For Each lPodgrupaCech In lGrupaCech.Podgrupy
      lListVItem = New ListViewItem(lPodgrupaCech.Nazwa)
      lListVItem.Tag = lPodgrupaCech
      lListVItem.ImageIndex = 0
      ListVPodgrupy.Items.Add(lListVItem)
    Next lPodgrupaCech
    If lSelectedIndex >= 0 And lSelectedIndex <= ListVPodgrupy.Items.Count - 1 Then
      ListVPodgrupy.Items(lSelectedIndex).Selected = True
      ListVPodgrupy.Items(lSelectedIndex).Focused = True
    End If
    ' Refills the feature list for the subgroup now selected, or empties it when none is.
    FillListVCechy(GetAktPodgrupa())
  End Sub

  ''' <summary>
  ''' Rebuilds the feature list for the given subgroup in its Cechy order, so row positions match
  ''' GetAktCecha's lookups; Nothing just empties the list.
  ''' </summary>
  Private Sub FillListVCechy(ByVal lObjPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu, Optional ByVal lSelectedIndex As Integer = 0)
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lCecha As CCechaZapisu = Nothing
    Dim lListVItem As ListViewItem = Nothing

    ListVCechy.Items.Clear()
    If Not IsNothing(lObjPodgrupa) Then
      For Each lCecha In lObjPodgrupa.Cechy
        lListVItem = New ListViewItem(lCecha.Nazwa)
        lListVItem.Tag = lCecha
        lListVItem.ImageIndex = 0
        ListVCechy.Items.Add(lListVItem)
      Next lCecha
      If lSelectedIndex >= 0 And lSelectedIndex <= ListVCechy.Items.Count - 1 Then
        ListVCechy.Items(lSelectedIndex).Selected = True
        ListVCechy.Items(lSelectedIndex).Focused = True
        ListVCechy.Items(lSelectedIndex).EnsureVisible()
      End If
    End If
    ' Every refill ends here so the command states follow the new selections.
    PVKlawisze()
  End Sub

  Protected Overrides Sub PVFillObject()
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    lGrupaCech.Nazwa = TxtNazwaGrupy.Text
  End Sub

  ''' <summary>
  ''' Open and Delete need exactly one selected row in their own list; a new feature needs exactly
  ''' one selected subgroup to belong to. Tool strip buttons copy the state of the matching context
  ''' menu item.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lResult As Boolean = PVValidateForm().BResult

    CtxMnuStripPodgrupyNew.Enabled = True
    CtxMnuStripPodgrupyOpen.Enabled = (ListVPodgrupy.SelectedItems.Count = 1)
    CtxMnuStripPodgrupyDelete.Enabled = (ListVPodgrupy.SelectedItems.Count = 1)
    ToolStripPodgrupyNew.Enabled = CtxMnuStripPodgrupyNew.Enabled
    ToolStripPodgrupyOpen.Enabled = CtxMnuStripPodgrupyOpen.Enabled
    ToolStripPodgrupyDelete.Enabled = CtxMnuStripPodgrupyDelete.Enabled

    CtxMnuStripCechyNew.Enabled = (ListVPodgrupy.SelectedItems.Count = 1)
    CtxMnuStripCechyOpen.Enabled = (ListVCechy.SelectedItems.Count = 1)
    CtxMnuStripCechyDelete.Enabled = (ListVCechy.SelectedItems.Count = 1)
    ToolStripCechyNew.Enabled = CtxMnuStripCechyNew.Enabled
    ToolStripCechyOpen.Enabled = CtxMnuStripCechyOpen.Enabled
    ToolStripCechyDelete.Enabled = CtxMnuStripCechyDelete.Enabled

    ' OK and Save are offered only while the form validates.
    BtOk.Enabled = lResult
    BtSave.Enabled = lResult
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lResult As Boolean = True

    ' For example, a name of three spaces trims to an empty string and fails, which disables OK
    ' and Save.
    If Trim(TxtNazwaGrupy.Text) = "" Then lResult = False


    Return New CRet(lResult)
  End Function

  ''' <summary>
  ''' Handles the list command tags; any other tag goes to the base form. A new object is
  ''' constructed with its parent but is added to the collection only when its dialog returns OK, so
  ''' Cancel discards it.
  ''' </summary>
  Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lRetVal As New CRet
    Dim lObjPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu
    Dim lCecha As CCechaZapisu

    Select Case lStrTag
      Case "NEWPODGRUPA"
        lObjPodgrupa = New CCechaZapisu.CPodgrupaCechyZapisu(lGrupaCech)
        If Not IsNothing(lObjPodgrupa) Then
          fPodgrupaCechyZapisu = New frmPodgrupaCechyZapisu()
          fPodgrupaCechyZapisu.Item = lObjPodgrupa
          If fPodgrupaCechyZapisu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lGrupaCech.Podgrupy.Add(lObjPodgrupa)
            FillListVPodgrupy(lObjPodgrupa.Index)
          End If
          ' Forms shown with ShowDialog are not disposed when they close, so each dialog is
          ' disposed here whatever its result.
          fPodgrupaCechyZapisu.Dispose()
        End If

      Case "OPENPODGRUPA"
        lObjPodgrupa = GetAktPodgrupa()
        If Not IsNothing(lObjPodgrupa) Then
          fPodgrupaCechyZapisu = New frmPodgrupaCechyZapisu()
          fPodgrupaCechyZapisu.Item = lObjPodgrupa
          If fPodgrupaCechyZapisu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' The dialog edits the selected object itself; on OK it is stored back at its own
            ' Index and the list is rebuilt to show any new name.
            lGrupaCech.Podgrupy(lObjPodgrupa.Index) = lObjPodgrupa
            FillListVPodgrupy(lObjPodgrupa.Index)
          End If
          fPodgrupaCechyZapisu.Dispose()
        End If

      Case "DELETEPODGRUPA"
        lObjPodgrupa = GetAktPodgrupa()
        If Not IsNothing(lObjPodgrupa) Then
          If MsgBox("Usunąć podgrupę cech: " & lObjPodgrupa.Nazwa & "?", MsgBoxStyle.YesNo, "Usuwanie podgrupy cech") = MsgBoxResult.Yes Then
            lGrupaCech.Podgrupy.Remove(lObjPodgrupa)
            ' Selects the row at the removed subgroup's Index minus one; an out-of-range value
            ' leaves nothing selected and the feature list empty.
            FillListVPodgrupy(lObjPodgrupa.Index - 1)
          End If
        End If

      Case "NEWCECHA"
        lObjPodgrupa = GetAktPodgrupa()
        If Not IsNothing(lObjPodgrupa) Then
          lCecha = New CCechaZapisu(lObjPodgrupa)
          fCechaZapisu = New frmCechaZapisu()
          fCechaZapisu.Item = lCecha
          If fCechaZapisu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lObjPodgrupa.Cechy.Add(lCecha)
            ' Refills only the feature list, keeping the subgroup selection, and selects the new
            ' feature by its Index.
            FillListVCechy(lObjPodgrupa, lCecha.Index)
          End If
          fCechaZapisu.Dispose()
        End If

      Case "OPENCECHA"
        lObjPodgrupa = GetAktPodgrupa()
        If Not IsNothing(lObjPodgrupa) Then
          lCecha = GetAktCecha()
          If Not IsNothing(lCecha) Then
            fCechaZapisu = New frmCechaZapisu()
            fCechaZapisu.Item = lCecha
            If fCechaZapisu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
              lObjPodgrupa.Cechy(lCecha.Index) = lCecha
              FillListVCechy(lObjPodgrupa, lCecha.Index)
            End If
            fCechaZapisu.Dispose()
          End If
        End If

      Case "DELETECECHA"
        lObjPodgrupa = GetAktPodgrupa()
        If Not IsNothing(lObjPodgrupa) Then
          lCecha = GetAktCecha()
          If Not IsNothing(lCecha) Then
            If MsgBox("Usunąć cechę: " & lCecha.Nazwa & "?", MsgBoxStyle.YesNo, "Usuwanie cechy zapisu") = MsgBoxResult.Yes Then
              lObjPodgrupa.Cechy.Remove(lCecha)
              ' Same reselection rule as for a deleted subgroup, applied to the feature list only.
              FillListVCechy(lObjPodgrupa, lCecha.Index - 1)
            End If
          End If
        End If
      Case Else
        lRetVal = MyBase.PVButtonClick(lStrTag)
    End Select
    Return lRetVal
  End Function

  ''' <summary>
  ''' Returns the subgroup at the first selected row's position in Podgrupy, or Nothing when no row
  ''' is selected; the row's Tag is not consulted.
  ''' </summary>
  Private Function GetAktPodgrupa() As CCechaZapisu.CPodgrupaCechyZapisu
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)

    If ListVPodgrupy.SelectedItems.Count > 0 Then
      Return lGrupaCech.Podgrupy.Item(ListVPodgrupy.SelectedItems.Item(0).Index)
    Else : Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Needs both a selected subgroup and a selected feature row; the feature is looked up by row
  ''' position in that subgroup's Cechy.
  ''' </summary>
  Private Function GetAktCecha() As CCechaZapisu
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)
    Dim lObjPodgrupaCechyZapisu As CCechaZapisu.CPodgrupaCechyZapisu = GetAktPodgrupa()

    If ListVCechy.SelectedItems.Count > 0 And Not IsNothing(lObjPodgrupaCechyZapisu) Then
      Return lObjPodgrupaCechyZapisu.Cechy.Item(ListVCechy.SelectedItems.Item(0).Index)
    Else : Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Sends the clicked item's Tag to PVButtonClick as the command string.
  ''' </summary>
  Private Sub CtxMnuStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    PVButtonClick(CType(sender, System.Windows.Forms.ToolStripItem).Tag)
  End Sub

  ''' <summary>
  ''' Same routing for tool strip buttons.
  ''' </summary>
  Private Sub ToolStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    PVButtonClick(CType(sender, System.Windows.Forms.ToolStripItem).Tag)
  End Sub

  ''' <summary>
  ''' Only a single selected subgroup shows its features; any other selection count, such as none
  ''' while the list is being cleared, empties the feature list.
  ''' </summary>
  Private Sub ListVPodgrupy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVPodgrupy.SelectedIndexChanged
    Dim lGrupaCech As CCechaZapisu.CGrupaCechyZapisu = CType(Me.Item, CCechaZapisu.CGrupaCechyZapisu)

    If ListVPodgrupy.SelectedItems.Count = 1 Then
      FillListVCechy(CType(lGrupaCech.Podgrupy.Item(ListVPodgrupy.SelectedItems.Item(0).Index), CCechaZapisu.CPodgrupaCechyZapisu))
    Else : FillListVCechy(Nothing)
    End If
  End Sub

  ''' <summary>
  ''' Feature selection affects only which commands are enabled.
  ''' </summary>
  Private Sub ListVCechy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVCechy.SelectedIndexChanged
    PVKlawisze()
  End Sub
End Class
