''' <summary>
''' Edits one record held in the base form's Item, a CTypDokumentuKasowego, together with its child
''' collection Wzorce. The base form drives the cycle: PVFillForm copies fields into the controls,
''' PVFillObject writes them back, and PVKlawisze uses PVValidateForm to decide which controls are
''' enabled. ListV shows Wzorce in collection order, so a row's Index doubles as the collection
''' index used by OPEN and DELETE. Those menu actions open a child form held in
''' fWzorzecDokumentuKasowego, and its OK event appends or replaces an entry and redraws the list.
''' </summary>
Public NotInheritable Class frmTypDokumentuKasowego
  Inherits frmBaseDbItem

  ''' <summary>
  ''' Declared WithEvents so PVFormEvent below can react to the child editor; it is reset to Nothing
  ''' when the child reports FORM_EVENT_CLOSE.
  ''' </summary>
  Private WithEvents fWzorzecDokumentuKasowego As frmWzorzecDokumentuKasowego

  ''' <summary>
  ''' All three menu items share one handler that branches on each item's Tag; the Closed handler
  ''' removes the same three subscriptions.
  ''' </summary>
  Private Sub frmTypDokumentuKasowego_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    AddHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
    AddHandler CtxMnuListVOpen.Click, AddressOf CtxMnuListV_Click
    AddHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
  End Sub
  Private Sub frmTypDokumentuKasowego_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    RemoveHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
    RemoveHandler CtxMnuListVOpen.Click, AddressOf CtxMnuListV_Click
    RemoveHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
  End Sub
  Protected Overrides Sub PVFillForm()
    With CType(Item, CTypDokumentuKasowego)
      ' PVFillObject later reads the choice back through SelectedItem.Id.
      .FillCboKpw(CboKpw, New CListItem(.TypKpw))
      TxtSymbol.Text = .Symbol()
      TxtNazwa.Text = .Nazwa()
      TxtSort.Text = .Sort()
      FillListV()
    End With
  End Sub

  ''' <summary>
  ''' Rebuilds the list from scratch with four columns: Nazwa, Tresc, NrKontaOd, NrKontaDo. Rows get
  ''' no Tag, so their position is the only link back to Wzorce.
  ''' </summary>
  Private Sub FillListV()
    With CType(Item, CTypDokumentuKasowego)
      Dim lListVItem As ListViewItem
      Dim lWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego

      ListV.Items.Clear()
      ListV.SmallImageList = ImgListV
      For Each lWzorzecDokumentuKasowego In .Wzorce
        lListVItem = ListV.Items.Add(lWzorzecDokumentuKasowego.Nazwa())
        lListVItem.SubItems.Add(lWzorzecDokumentuKasowego.Tresc())
        lListVItem.SubItems.Add(lWzorzecDokumentuKasowego.NrKontaOd())
        lListVItem.SubItems.Add(lWzorzecDokumentuKasowego.NrKontaDo())
        lListVItem.ImageIndex = 0
      Next
    End With
  End Sub

  ''' <summary>
  ''' Selects a row by Tag Id when lId &gt; 0, otherwise by lIndex. If neither matches, it selects
  ''' row 0, or only focuses an empty list. Both branches need more than one row, so a single row is
  ''' always reached through the fallback, with False returned. Example: 3 rows, lIndex 2, lId -1
  ''' selects row 2 and returns True.
  ''' </summary>
  Private Function SetListVFocus(ByVal lObjListV As ListView, ByVal lIndex As Integer, ByVal lId As Integer) As Boolean
    Dim lRet As Boolean = False
    Dim lTag As CTag
    Dim lObjListVItem As ListViewItem

    If lId > 0 And lObjListV.Items.Count > 1 Then
      For Each lObjListVItem In lObjListV.Items
        If Not IsNothing(lObjListVItem.Tag) Then
          lTag = lObjListVItem.Tag
          ' The selection is cleared before each match, so if several rows share the Id, the last
          ' one stays selected.
          If lTag.Id = lId Then
            lObjListV.SelectedItems.Clear()
            lObjListVItem.Selected = True
            lObjListVItem.Focused = True
            lRet = True
          End If
        End If
      Next
    ElseIf lObjListV.Items.Count > 1 And lIndex <= (lObjListV.Items.Count - 1) Then
      '# index elementu
      lObjListV.SelectedItems.Clear()
      lObjListV.Items(lIndex).Selected = True
      lObjListV.Items(lIndex).Focused = True
      lRet = True
    End If
    '# focus na 0 element
    If Not lRet Then
      If lObjListV.Items.Count > 0 Then
        lObjListV.Items(0).Selected = True
        lObjListV.Items(0).Focused = True
      Else
        lObjListV.Focus()
      End If
    End If
    Return lRet
  End Function

  Protected Overrides Sub PVFillObject()
    With CType(Item, CTypDokumentuKasowego)
      ' OK and Save are enabled only when PVValidateForm has seen a selected combo item.
      .TypKpw = CboKpw.SelectedItem.Id()
      .Symbol = TxtSymbol.Text()
      .Nazwa = TxtNazwa.Text()
      .Sort = PVToDecimal(TxtSort.Text(), 0)
    End With
  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim lIsValid As Boolean
    With CType(Item, CTypDokumentuKasowego)
      lIsValid = PVValidateForm().BResult
      ' Symbol and type are editable only while Id is 0, i.e. before the record is stored.
      TxtSymbol.Enabled = (.Id() = 0)
      CboKpw.Enabled = (.Id() = 0)
      BtOk.Enabled = lIsValid
      BtSave.Enabled = lIsValid
    End With
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim lResult As Boolean = True

    If IsNothing(CboKpw.SelectedItem) Then
      lResult = False
    End If
    If Trim(TxtNazwa.Text()) = "" Then
      lResult = False
    End If
    If Trim(TxtSymbol.Text()) = "" Then
      lResult = False
    End If
    ' OrElse keeps CDbl from running on non-numeric text. Example: "-5" passes, while "3000000000"
    ' fails because it exceeds Integer.MaxValue.
    If Not IsNumeric(TxtSort.Text()) OrElse Math.Abs(CDbl(TxtSort.Text())) > Integer.MaxValue Then
      lResult = False
    End If
    Return New CRet(lResult)
  End Function

  Private Sub CtxMnuListV_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup
    With CType(Item, CTypDokumentuKasowego)
      ' Child entries can be added only once the parent has an Id; Open and Delete also need a
      ' selected row.
      CtxMnuListVNew.Enabled() = (.Id > 0)
      CtxMnuListVOpen.Enabled() = ((ListV.SelectedItems.Count > 0) And (.Id > 0))
      CtxMnuListVDelete.Enabled() = ((ListV.SelectedItems.Count > 0) And (.Id > 0))
    End With
  End Sub

  Private Sub CtxMnuListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lCtxMenuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego

    With CType(Item, CTypDokumentuKasowego)
      Select Case lCtxMenuItem.Tag()
        Case "NEW"
          lWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(Item)
          fWzorzecDokumentuKasowego = New frmWzorzecDokumentuKasowego
          If Not IsNothing(lWzorzecDokumentuKasowego) Then
            fWzorzecDokumentuKasowego.Item = lWzorzecDokumentuKasowego
            fWzorzecDokumentuKasowego.Show()
            fWzorzecDokumentuKasowego.PVSetFocus("DEFAULT")
          End If

        Case "OPEN"
          ' A row's Index equals its position in Wzorce because FillListV adds rows in collection
          ' order.
          lWzorzecDokumentuKasowego = .Wzorce(ListV.SelectedItems(0).Index)
          fWzorzecDokumentuKasowego = New frmWzorzecDokumentuKasowego
          If Not IsNothing(lWzorzecDokumentuKasowego) Then
            fWzorzecDokumentuKasowego.Item = lWzorzecDokumentuKasowego
            fWzorzecDokumentuKasowego.Show()
            fWzorzecDokumentuKasowego.PVSetFocus("DEFAULT")
          End If

        Case "DELETE"
          ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
          If MsgBox("Usunąć: " & ListV.SelectedItems(0).Text() & " ?", vbYesNo Or vbDefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
            lWzorzecDokumentuKasowego = .Wzorce(ListV.SelectedItems(0).Index)
            If Not IsNothing(lWzorzecDokumentuKasowego) Then
              .Wzorce.Remove(lWzorzecDokumentuKasowego)
              FillListV()
            End If
          End If

      End Select
    End With
  End Sub

  Private Sub fWzorzecDokumentuKasowego_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWzorzecDokumentuKasowego.PVFormEvent
    With CType(Item, CTypDokumentuKasowego)
      Select Case e.Event
        Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
          Dim lWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego = CType(e.Item, CWzorzecDokumentuKasowego)
          ' A negative Index marks an entry not yet in Wzorce, so it is appended; otherwise it
          ' replaces the element at its Index.
          If lWzorzecDokumentuKasowego.Index() < 0 Then
            '# nowy element
            .Wzorce.Add(lWzorzecDokumentuKasowego)
          Else
            '# modyfikacja
            .Wzorce(lWzorzecDokumentuKasowego.Index) = lWzorzecDokumentuKasowego
          End If
          FillListV()
          ' Passing -1 as Id forces selection by index.
          SetListVFocus(ListV, lWzorzecDokumentuKasowego.Index, -1)
        Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
          fWzorzecDokumentuKasowego = Nothing
      End Select
    End With
    ' Button states are re-evaluated after every child event, including close.
    PVKlawisze()
  End Sub

End Class
