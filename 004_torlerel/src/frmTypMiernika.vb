''' <summary>
''' Edits one CTypMiernika record held in Item. PVFillForm copies the record into the controls, and
''' PVFillObject copies the controls back into the record. PVKlawisze sets which controls are
''' enabled and enables OK and Save only when PVValidateForm passes. The list of Skladniki is
''' changed directly on the record: toolbar DELETE removes entries, and OK events from a single
''' shared frmSkladniki instance add them.
''' </summary>
Public NotInheritable Class frmTypMiernika
    Inherits frmBaseDbItem

#Region "Form PrvData Interface members to overwrite"
  '========================================================
  ' Wypełnienie formularza danymi z tabeli
  '========================================================
  Protected Overrides Sub PVFillForm()
    ' Item must hold a CTypMiernika, or CType throws; every handler here starts from the same
    ' cast.
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)

    '### 1.Symbol
    Me.TxtSymbol.Text = lObjTypMiernika.Symbol
    '### 2.Nazwa
    Me.TxtNazwa.Text = lObjTypMiernika.Nazwa
    '### 3.Flaga - kopiowanie stanu poprzedniego
    Me.ChkStanPoprzedni.Checked = lObjTypMiernika.StanPoprzedni = CApp.YesNo.Yes
    '### 4.Jednostka miary
    ObjApp.FillAnyCbo(Me.CboJm, "SELECT * FROM tbJm ORDER BY Nazwa", New CListItem(lObjTypMiernika.Jm.Id), Nothing)
    '### 5.Rodzaj pomiaru
    Me.RbRodzajPomiaruZuzycie.Checked = (lObjTypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Zuzycie)
    ' If RodzajPomiaru matches neither value, both buttons stay unchecked, and PVFillObject would
    ' then store Udzial.
    Me.RbRodzajPomiaruUdzial.Checked = (lObjTypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Udzial)
    Me.TxtCenaDodOpl.Text = Format(lObjTypMiernika.CenaDodOplaty, "### ### ##0.00")

    '### 6.Wypełnienie danymi
    Me.FillListVSkladniki()
  End Sub

  '========================================================
  ' Wypełnienie obiektu danymi z formularza 
  '========================================================
  Protected Overrides Sub PVFillObject()
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)

    '### 1.Symbol
    lObjTypMiernika.Symbol() = Me.TxtSymbol.Text
    '### 2.Nazwa
    lObjTypMiernika.Nazwa = Me.TxtNazwa.Text
    '### 3.Jedsnostka miary
    lObjTypMiernika.Jm = New CJm(CType(Me.CboJm.SelectedItem, CListItem).Id)
    '### 4.Flaga - kopiowanie stanu poprzedniego
    lObjTypMiernika.StanPoprzedni = IIf(Me.ChkStanPoprzedni.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
    '### 5.Rodzaj pomiaru
    If (Me.RbRodzajPomiaruZuzycie.Checked) Then
      lObjTypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Zuzycie
    Else
      ' Any state other than Zuzycie being checked is stored as Udzial.
      lObjTypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Udzial
    End If
    lObjTypMiernika.CenaDodOplaty = PVToDecimal(Me.TxtCenaDodOpl.Text, 2)
    '### 6.Skladniki rozliczane przez miernik - umieszczane są automatycznie
  End Sub

  '========================================================
  ' Obsługa klawiszy
  ' - domyślnie wyłącza OK i Zapisz, jeśli formularz niepoprawny
  '========================================================
  Protected Overrides Sub PVKlawisze()
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)

    '### 1.Istniejącego miernika nie można odrejestrować
    Me.CboJm.Enabled = (lObjTypMiernika.Id = 0)

    '### 2.Istniejącego miernika nie można odrejestrować
    Me.ChkStanPoprzedni.Enabled = (lObjTypMiernika.Id = 0)

    '### 3.Istniejącego miernika nie można odrejestrować
    Me.GBoxRodzajPomiaru.Enabled = (lObjTypMiernika.Id = 0)

    ' Validation runs again on every call, so the buttons follow the current text after each list
    ' refill or selection change.
    Dim lBOk As Boolean = PVValidateForm.BResult
    Me.BtOk.Enabled = lBOk
    Me.BtSave.Enabled = lBOk
  End Sub

  '========================================================
  ' Walidacja formularza
  '========================================================
  Protected Overrides Function PVValidateForm() As CRet
    Dim lBValidate As Boolean = True

    ' All four checks must pass. For example, a Nazwa of "  " trims to "" and fails the form.
    If (Trim(Me.TxtNazwa.Text) = "") Then
      lBValidate = False
    End If
    If (Trim(Me.TxtSymbol.Text) = "") Then
      lBValidate = False
    End If
    If (IsNothing(Me.CboJm.SelectedItem)) Then
      lBValidate = False
    End If
    If (Not IsNumeric(Me.TxtCenaDodOpl.Text)) Then
      lBValidate = False
    End If

    Return New CRet(lBValidate)
  End Function
#End Region

#Region "Form methods and procedures"
  ''' <summary>
  ''' The list is rebuilt in the order of Skladniki, so each row's Index equals its position in the
  ''' collection. DELETE relies on this. The default of -1 matches no row, so nothing gets selected.
  ''' </summary>
  Private Sub FillListVSkladniki(Optional ByVal lIntIndex As Integer = -1)
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)

    Me.ListVSkladniki.Items.Clear()
    Me.ListVSkladniki.SmallImageList = Me.ImgListV
    For Each lObjTypMiernikaSkladnik As CSkladnikTypuMiernika In lObjTypMiernika.Skladniki
      Dim lLViSkladnik As ListViewItem = Me.ListVSkladniki.Items.Add(lObjTypMiernikaSkladnik.Skladnik.Nazwa)
      lLViSkladnik.ImageIndex = 0
      If lLViSkladnik.Index = lIntIndex Then
        lLViSkladnik.Selected = True
        lLViSkladnik.Focused = True
      End If
    Next

    ' Refreshes the button state after the list changes.
    Me.PVKlawisze()
  End Sub
#End Region

#Region "Form events"
  Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)
    ' Buttons are told apart by their Tag string, and tags other than NEW and DELETE do nothing.
    Select Case CType(e.Button.Tag, String)
      Case "NEW"
        ' Only one picker form is opened. Later NEW clicks just focus it until it closes or sends
        ' its close event.
        If IsNothing(fSkladniki) Then
          fSkladniki = ObjApp.fSkladniki
          fSkladniki.Show()
        End If
        fSkladniki.SetFocus()

      Case "DELETE"
        If (Me.ListVSkladniki.SelectedItems.Count > 0) Then
          ' Only the first selected row is removed, by its position in Skladniki.
          lObjTypMiernika.Skladniki.RemoveAt(Me.ListVSkladniki.SelectedItems(0).Index)
          Me.FillListVSkladniki()
        End If
    End Select
  End Sub
#End Region

#Region "Form - PVFormEvent from frmSkladniki"
  ''' <summary>
  ''' WithEvents means that assigning this field subscribes fSkladniki_PVFormEvent to the picker's
  ''' events.
  ''' </summary>
  Private WithEvents fSkladniki As frmSkladniki
  Private Sub frmTypMiernika_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    fSkladniki = Nothing
  End Sub

  Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent
    Dim lObjTypMiernika As CTypMiernika = CType(Item, CTypMiernika)

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lObjSkladnik As CSkladnik = CType(e.Item, CSkladnik)
        ' A component already in Skladniki is ignored, so repeated picks add no duplicates.
        If Not lObjTypMiernika.Skladniki.Exist(lObjSkladnik) Then
          Dim lObjTypMiernikaSkladnik = New CSkladnikTypuMiernika
          lObjTypMiernikaSkladnik.Skladnik = lObjSkladnik
          lObjTypMiernika.Skladniki.Add(lObjTypMiernikaSkladnik)
          ' Passes the new entry's Index so the added row is selected after the rebuild.
          Me.FillListVSkladniki(lObjTypMiernikaSkladnik.Index)
        End If

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        ' Clearing the field lets the next NEW open the picker again.
        fSkladniki = Nothing
    End Select
  End Sub

  Private Sub ListVSkladniki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVSkladniki.SelectedIndexChanged
    Me.PVKlawisze()
  End Sub
#End Region

End Class
