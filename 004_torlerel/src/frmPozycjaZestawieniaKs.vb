''' <summary>
''' Edit form for one CPozycjaZestawieniaKs held in Item: PVFillForm copies its name, amount types,
''' amounts and new-page flag into the controls and lists its accounts, and PVFillObject writes the
''' controls back. Accounts are added by picking in a plan-of-accounts form, either one account or
''' every sub-account of the picked one, and are edited in a separate account form. Results come
''' back through the PVFormEvent handlers, which change Item.Konta and then refill the list. Each
''' child form field also acts as a guard: while it is set, its toolbar action opens nothing new,
''' and it is cleared when that child sends its close event.
''' </summary>
Public Class frmPozycjaZestawieniaKs
  ''' <summary>
  ''' Only one of these two fields is set at a time, so a pick is handled by the handler of
  ''' whichever field holds the form: one account, or all its sub-accounts.
  ''' </summary>
  Private WithEvents fPlanKontKonto As frmPlanKont
  Private WithEvents fPlanKontKonta As frmPlanKont
  Private WithEvents fKontoZestawieniaKs As frmKontoZestawieniaKs

  Private mvarEnableKwoty As Boolean

  Protected Overrides Sub PVFillForm()
    Dim lObjPz As CPozycjaZestawieniaKs

    lObjPz = Item
    TxtNazwa.Text = lObjPz.Nazwa
    lObjPz.FillCboTypKwoty(CboTypKwoty, lObjPz.TypKwoty)
    lObjPz.FillCboTypKwoty(CboTypKwotyPop, lObjPz.TypKwotyPop)

    ' Shows two decimal places, with spaces between the digit groups.
    TxtKwota.Text = Format(lObjPz.Kwota, "### ### ##0.00")
    TxtKwotaPop.Text = Format(lObjPz.KwotaPop, "### ### ##0.00")

    ChkNewPage.Checked = (lObjPz.NewPage = CApp.YesNo.Yes)

    FillListV()
  End Sub
  Protected Overrides Sub PVFillObject()
    Dim lObjPz As CPozycjaZestawieniaKs

    lObjPz = Item

    lObjPz.Nazwa = TxtNazwa.Text
    ' Expects a selected item in each combo; with no selection the cast gives Nothing and reading
    ' Id fails.
    lObjPz.TypKwoty = CType(CType(CboTypKwoty.SelectedItem, CListItem).Id, CPozycjaZestawieniaKs.eTypKwoty)
    lObjPz.TypKwotyPop = CType(CType(CboTypKwotyPop.SelectedItem, CListItem).Id, CPozycjaZestawieniaKs.eTypKwotyPop)
    
    ' Amounts are read back only for the Kwota type; for other types the stored amount stays as it
    ' was.
    If lObjPz.TypKwoty = CPozycjaZestawieniaKs.eTypKwoty.Kwota Then lObjPz.Kwota = PVToDecimal(TxtKwota.Text, 2)
    If lObjPz.TypKwotyPop = CPozycjaZestawieniaKs.eTypKwotyPop.Kwota Then lObjPz.KwotaPop = PVToDecimal(TxtKwotaPop.Text, 2)

    lObjPz.NewPage = IIf(ChkNewPage.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
  End Sub
  Protected Overrides Sub PVKlawisze()
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lBFormOk As Boolean

    lObjPz = Item
    lBFormOk = PVValidateForm.BResult

    ' The account list can be edited only while the item has no Pozycje.
    PnlListV.Enabled = (lObjPz.Pozycje.Count = 0)
    TBarBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
    TBarBtDelete.Enabled = (ListV.SelectedItems.Count = 1)

    ' OK and Save follow validation, which runs again after every list refill and every selection
    ' change.
    BtOk.Enabled = lBFormOk
    BtSave.Enabled = lBFormOk
   End Sub
  Protected Overrides Function PVValidateForm() As OperationResult
   'check
   Dim lBResult As Boolean
   Dim lObjRet As OperationResult
   lBResult = True

       ' The name is the only required field; a name of only spaces fails too.
       If Trim(TxtNazwa.Text) = "" Then
         lBResult = False
      End If

   lObjRet = New OperationResult(lBResult)

   'result
   PVValidateForm = lObjRet
   End Function
  Private Sub ButtonClick(ByVal lStrTag As String)
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lObjKontoZest As CKontoZestawieniaKs

    lObjPz = Item

    Select Case lStrTag
      Case "NEWKONTO"
        If IsNothing(fPlanKontKonto) Then
          ' Clearing the other field detaches its handler, so the pick is not also treated as a
          ' multi-account add.
          fPlanKontKonta = Nothing
          fPlanKontKonto = ObjApp.FrmPlanKont
          fPlanKontKonto.Show()
          fPlanKontKonto.PVSetFocus()
        End If
      Case "NEWKONTA"
        If IsNothing(fPlanKontKonta) Then
          fPlanKontKonto = Nothing
          fPlanKontKonta = ObjApp.FrmPlanKont
          fPlanKontKonta.Show()
          fPlanKontKonta.PVSetFocus()
        End If
      Case "OPEN"
        If IsNothing(fKontoZestawieniaKs) Then
          If ListV.SelectedItems.Count = 1 Then
            ' Rows are added in Konta order, so a row's index equals the position of its entry in
            ' Konta as long as the list is refilled after each change.
            lObjKontoZest = lObjPz.Konta(ListV.SelectedItems(0).Index)
            fKontoZestawieniaKs = New frmKontoZestawieniaKs
            fKontoZestawieniaKs.Item = lObjKontoZest
            fKontoZestawieniaKs.Show()
            fKontoZestawieniaKs.PVSetFocus("DEFAULT")
          End If
        End If
      Case "DELETE"
        If ListV.SelectedItems.Count = 1 Then
          lObjKontoZest = lObjPz.Konta(ListV.SelectedItems(0).Index)
          lObjPz.Konta.Remove(lObjKontoZest)
          ' Refilled with the default index, so no row stays selected after a delete.
          FillListV()
        End If
    End Select
  End Sub
  ''' <summary>
  ''' The row whose entry Index equals lIndex is selected, focused and scrolled into view; the
  ''' refill ends with PVKlawisze so the buttons match the new contents.
  ''' </summary>
  Private Sub FillListV(Optional ByVal lIndex As Integer = -1)
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lObjKontoZest As CKontoZestawieniaKs
    Dim lObjLvIt As ListViewItem

    lObjPz = Item

    ListV.SuspendLayout()

    ListV.Items.Clear()
    ListV.SmallImageList = ImgListV

    For Each lObjKontoZest In lObjPz.Konta
      lObjLvIt = ListV.Items.Add(lObjKontoZest.Konto.NrKonta)
      lObjLvIt.SubItems.Add(lObjKontoZest.TypKwotyAsString)
      lObjLvIt.SubItems.Add(Format(lObjKontoZest.Mnoznik, "### ### ##0.00"))
      lObjLvIt.Tag = lObjKontoZest
      If lObjKontoZest.Index = lIndex Then
        lObjLvIt.EnsureVisible()
        lObjLvIt.Selected = True
        lObjLvIt.Focused = True
      End If
    Next
    ListV.ResumeLayout()

    PVKlawisze()
  End Sub
  Private Sub frmPozycjaZestawieniaKs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' Setting the WithEvents fields to Nothing detaches their handlers, so the plan forms no
    ' longer send events to this closed form.
    fPlanKontKonto = Nothing
    fPlanKontKonta = Nothing
  End Sub

  Private Sub fPlanKontKonto_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontKonto.PVFormEvent
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lObjKonto As CKonto
    Dim lObjKontoZest As CKontoZestawieniaKs

    lObjPz = Item

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjKonto = e.Item
        lObjKontoZest = New CKontoZestawieniaKs
        lObjKontoZest.Konto = lObjKonto
        lObjPz.Konta.Add(lObjKontoZest)
        ' The new entry's Index, available after Add, selects the row that was just added.
        FillListV(lObjKontoZest.Index)

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKonto = Nothing

    End Select
  End Sub
  Private Sub fPlanKontKonta_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontKonta.PVFormEvent
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lObjKonto As CKonto = Nothing
    Dim lObjKontoZest As CKontoZestawieniaKs
    Dim lObjSubKonto As CKonto = Nothing

    lObjPz = Item
    lObjKontoZest = Nothing

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjKonto = e.Item
        ' Each sub-account becomes its own entry and the last one added is selected; for example,
        ' three sub-accounts add three rows and select the third. An account without sub-accounts
        ' adds nothing and shows a message instead.
        If lObjKonto.SubKonta.Count > 0 Then
          For Each lObjSubKonto In lObjKonto.SubKonta
            lObjKontoZest = New CKontoZestawieniaKs
            lObjKontoZest.Konto = lObjSubKonto
            lObjPz.Konta.Add(lObjKontoZest)
          Next
          FillListV(lObjKontoZest.Index)
        Else
          MsgBox("Konto nie posiada analityki!", MsgBoxStyle.Information, "Dodawanie wielu kont")
        End If

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKonta = Nothing

    End Select
  End Sub
  Private Sub fKontoZestawieniaKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fKontoZestawieniaKs.PVFormEvent
    Dim lObjPz As CPozycjaZestawieniaKs
    Dim lObjKontoZest As CKontoZestawieniaKs

    lObjPz = Item

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjKontoZest = e.Item
        ' A non-negative Index means the entry is already in Konta, so it is replaced in place;
        ' otherwise it is appended.
        If lObjKontoZest.Index >= 0 Then
          lObjPz.Konta(lObjKontoZest.Index) = lObjKontoZest
        Else
          lObjPz.Konta.Add(lObjKontoZest)
        End If
        FillListV(lObjKontoZest.Index)

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fKontoZestawieniaKs = Nothing

    End Select
  End Sub
  Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
    ' The button's Tag chooses the action: NEWKONTO, NEWKONTA, OPEN or DELETE.
    ButtonClick(e.Button.Tag)
  End Sub
  Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
    ' Open and Delete need exactly one selected row, so the buttons are updated on every selection
    ' change.
    PVKlawisze()
  End Sub
End Class
