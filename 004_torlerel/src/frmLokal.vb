''' <summary>
''' Edits one CLokal held in the inherited Item: PVFillForm copies its fields and related lookups
''' into the controls, PVValidateForm and PVKlawisze decide which buttons and fields are usable, and
''' PVFillObject writes the controls back into the object. Its Skladniki, Mierniki and Osoby
''' collections are shown in three list views and changed through child forms, opened by
''' PVButtonClick. Each child form is held in a WithEvents field. That field is the guard against
''' opening a second copy, and the child's PVFormEvent handler clears it on CLOSE. On OK, the
''' handler merges the returned item into the CLokal collections and rebuilds the matching list.
''' </summary>
Public NotInheritable Class frmLokal
Inherits torlerel.frmBaseDbItem

#Region "Form variables and properties"
  ''' <summary>
  ''' These references serve as "already open" flags as well as event sources. A non-Nothing value
  ''' blocks PVButtonClick from opening another window of the same kind, so each must be set to
  ''' Nothing again when its window closes.
  ''' </summary>
  Private WithEvents fPlatnicyLokalu As frmPlatnicyLokalu
  Private WithEvents fSkladniki As frmSkladniki
  Private WithEvents fSkladnikDlaLokalu As frmSkladnikDlaLokalu
  Private WithEvents fZestawySkladnikow As frmZestawySkladnikow
  Private WithEvents fMiernikLokalu As frmMiernikLokalu
  Private WithEvents fOsobaLokalu As frmOsobaLokalu
  Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow
#End Region

  ''' <summary>
  ''' Runs after the base load. The items of CtxNewSkladnik are merged into the Skladniki "new"
  ''' context menu, and the Osoby list gets its context menu in code rather than in the designer.
  ''' </summary>
  Protected Overloads Overrides Sub PVOnFormLoad()
    MyBase.PVOnFormLoad()
    CtxMnuSkladnikiNew.MergeMenu(CtxNewSkladnik)
    ListVOsoby.ContextMenu = CtxMnuOsoby
  End Sub

  Private Sub frmLokal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  ''' <summary>
  ''' Loads every control from the CLokal in Item. The Skladniki list is not built here: it is
  ''' rebuilt by CboZestawSkladnikow_SelectedIndexChanged whenever the set filter changes.
  ''' </summary>
  Protected Overloads Overrides Sub PVFillForm()
    Dim lLokal As CLokal = Item

    LblPowierzchnia.Text = ObjApp.Config.NazwaPowierzchni
    LblPowierzchniaDod.Text = ObjApp.Config.NazwaPowierzchniDod
    LblPowierzchniaDod2.Text = ObjApp.Config.NazwaPowierzchniDod2

    ' FillAnyCbo gets the combo, its SQL, the item to preselect (matched by Id) and an optional
    ' extra first item. Nothing means no preselection or no extra entry.
    ObjApp.FillAnyCbo(CboTypLokalu, "SELECT * FROM tbTypyLokali ORDER BY Sort", New CListItem(lLokal.TypLokalu.Id), Nothing)
    If Not IsNothing(lLokal.TypDokumentuCzynszowego) Then
      ' Both branches offer the same document types: Zaliczka set to Yes and IdTypu limited to
      ' Naliczenie, FakturaVat or Rachunek. They differ only in whether the current type is
      ' preselected, so that an empty TypDokumentuCzynszowego is never dereferenced.
      ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, "SELECT * FROM tbTypyDokumentowCzynszowych WHERE Zaliczka = " & CApp.YesNo.Yes & " AND IdTypu IN (" & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie & "," & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat & "," & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek & ") ORDER BY Sort, Nazwa", New CListItem(lLokal.TypDokumentuCzynszowego.Id), Nothing)
    Else
      ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, "SELECT * FROM tbTypyDokumentowCzynszowych WHERE Zaliczka = " & CApp.YesNo.Yes & " AND IdTypu IN (" & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie & "," & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat & "," & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek & ") ORDER BY Sort, Nazwa", Nothing, Nothing)
    End If
    TxtNrLokalu.Text = lLokal.NrLokalu
    ' Udzial is shown with four decimals and the areas with two. PVFillObject reads them back with
    ' the same precision through PVToDecimal.
    TxtUdzial.Text = Format(lLokal.Udzial, "0.0000")
    TxtPowierzchnia.Text = Format(lLokal.Powierzchnia, "### ### ##0.00")
    TxtPowierzchniaDod.Text = Format(lLokal.PowierzchniaDod, "### ### ##0.00")
    TxtPowierzchniaDod2.Text = Format(lLokal.PowierzchniaDod2, "### ### ##0.00")
    TxtIloscOsob.Text = Format(lLokal.IloscOsob, "0")
    TxtIloscIzb.Text = Format(lLokal.IloscIzb, "0")
    TxtSort.Text = Format(lLokal.Sort, "0")
    TxtOpis.Text = lLokal.Opis
    CboCecha.Text = lLokal.Cecha
    ChkNaliczajOplaty.Checked = (lLokal.NaliczajOplaty = CApp.YesNo.Yes)
    TxtNrKw.Text = lLokal.NrKw
    DtDataKw.Value = lLokal.DataKw
    TxtPoziom.Value = lLokal.Poziom
    TxtKodDomofonu.Text = lLokal.KodDomofonu
    TxtKodBramy.Text = lLokal.KodBramy

    ' StatusLokalu is optional. With no status, the combo is filled without a selection, and
    ' PVFillObject then stores Nothing again.
    If Not IsNothing(lLokal.StatusLokalu) Then
      ObjApp.FillAnyCbo(CboStatusLokalu, "SELECT * FROM tbStatusyLokali ORDER BY Id", New CListItem(lLokal.StatusLokalu.Id), Nothing)
    Else
      ObjApp.FillAnyCbo(CboStatusLokalu, "SELECT * FROM tbStatusyLokali ORDER BY Id", Nothing, Nothing)
    End If

    ' This must run before the window title is built below, because the title copies
    ' TxtPlatnik.Text.
    FillTxtPlatnikWlasciciel()

    ' The extra first entry has Id 0. FillListVSkladniki treats Id 0 as "no filter" and shows
    ' components of every set.
    ObjApp.FillAnyCbo(CboZestawSkladnikow, "SELECT * FROM tbZestawySkladnikow ORDER BY Sort", Nothing, New CListItem(0, "Wszystkie zestawy składników"))
    FillListVMierniki()
    FillListVOsoby()
    ' The title joins the type name, the number, the name of the parent cast to CBudynek, and the
    ' payer text. It is built only here, so it does not change when the payer is edited later.
    Me.Text = lLokal.TypLokalu.Nazwa & " nr " & lLokal.NrLokalu & " (" & CType(lLokal.Parent, CBudynek).Nazwa & ") Płatnik: " & TxtPlatnik.Text
  End Sub

  ''' <summary>
  ''' Looks up the Platnik entry valid at the current user's DataSystemowa and shows its payer and
  ''' owner names. If there is no entry for that date, both boxes get a message with the date
  ''' formatted yyyy-MM-dd instead.
  ''' </summary>
  Private Sub FillTxtPlatnikWlasciciel()
    Dim lLokal As CLokal = Item
    If Not IsNothing(lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa)) Then
      TxtPlatnik.Text = lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Platnik.Nazwa
      TxtWlasciciel.Text = lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Wlasciciel.Nazwa
    Else
      TxtPlatnik.Text = "Brak płatnka na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
      TxtWlasciciel.Text = "Brak właściciela na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
    End If
  End Sub

  ''' <summary>
  ''' Copies the controls back into the CLokal. It relies on PVValidateForm having passed, because
  ''' the two combo casts and the numeric conversions assume a selection and parsable text.
  ''' </summary>
  Protected Overloads Overrides Sub PVFillObject()
    Dim lLokal As CLokal = Item
    lLokal.TypLokalu = New CTypLokalu(CType(CboTypLokalu.SelectedItem, CListItem).Id)
    lLokal.NrLokalu = TxtNrLokalu.Text
    ' The second argument of PVToDecimal is the number of decimals: four for Udzial, two for the
    ' areas, and zero for the counts and Sort.
    lLokal.Udzial = PVToDecimal(TxtUdzial.Text, 4)
    lLokal.Powierzchnia = PVToDecimal(TxtPowierzchnia.Text, 2)
    lLokal.PowierzchniaDod = PVToDecimal(TxtPowierzchniaDod.Text, 2)
    lLokal.PowierzchniaDod2 = PVToDecimal(TxtPowierzchniaDod2.Text, 2)
    lLokal.IloscOsob = PVToDecimal(TxtIloscOsob.Text, 0)
    lLokal.IloscIzb = PVToDecimal(TxtIloscIzb.Text, 0)
    lLokal.Sort = PVToDecimal(TxtSort.Text, 0)
    lLokal.Opis = TxtOpis.Text
    lLokal.Cecha = CboCecha.Text
    lLokal.NaliczajOplaty = IIf(ChkNaliczajOplaty.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
    lLokal.NrKw = TxtNrKw.Text
    lLokal.DataKw = DtDataKw.Value
    lLokal.Poziom = TxtPoziom.Value
    lLokal.KodDomofonu = TxtKodDomofonu.Text
    lLokal.KodBramy = TxtKodBramy.Text

    ' Unlike the type combos, the status combo may be empty and is not checked by PVValidateForm,
    ' so Nothing is stored explicitly.
    If Not IsNothing(CboStatusLokalu.SelectedItem) Then
      lLokal.StatusLokalu = New CStatusLokalu(CType(CboStatusLokalu.SelectedItem, CListItem).Id)
    Else
      lLokal.StatusLokalu = Nothing
    End If

    lLokal.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(CType(CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)

  End Sub

  ''' <summary>
  ''' Sets which controls can be used. It is called again after every selection change and deletion,
  ''' so the Open and Delete buttons follow the current list selection.
  ''' </summary>
  Protected Overloads Overrides Sub PVKlawisze()
    Dim lIsValid As Boolean = PVValidateForm.BResult

    ' In a Zamkniety period the data fields and the component and meter toolbars are disabled.
    ' Nothing in this method turns them back on, so they stay disabled for the life of the form.
    If ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Zamkniety Then
      CboTypLokalu.Enabled = False
      CboCecha.Enabled = False
      TxtNrLokalu.Enabled = False
      TxtUdzial.Enabled = False
      TxtPowierzchnia.Enabled = False
      TxtPowierzchniaDod.Enabled = False
      TxtPowierzchniaDod2.Enabled = False
      TxtIloscOsob.Enabled = False
      TxtIloscIzb.Enabled = False
      TxtPlatnik.Enabled = False
      TxtWlasciciel.Enabled = False
      TBarMierniki.Enabled = False
      TBarSkladniki.Enabled = False
      BtPlatnik.Enabled = False
      ChkNaliczajOplaty.Enabled = False
    End If

    ' The KW date is only relevant once a KW number is entered. Visibility is recalculated on each
    ' PVKlawisze call, not on every keystroke.
    LblDataKw.Visible = TxtNrKw.Text <> ""
    DtDataKw.Visible = TxtNrKw.Text <> ""

    ' New, Open and Delete on all three lists need an Otwarty period. For example, with the period
    ' open and two meters selected, Delete is enabled but Open is not.
    Dim lCanNew As Boolean = ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty
    TBarSkladnikiNew.Enabled = lCanNew
    ' Open needs exactly one selected row. Delete acts on every selected row.
    TBarSkladnikiOpen.Enabled = (lCanNew And ListVSkladniki.SelectedItems.Count = 1)
    TBarSkladnikiDelete.Enabled = (lCanNew And ListVSkladniki.SelectedItems.Count > 0)

    TBarMiernikiNew.Enabled = lCanNew
    TBarMiernikiOpen.Enabled = (lCanNew And ListVMierniki.SelectedItems.Count = 1)
    TBarMiernikiDelete.Enabled = (lCanNew And ListVMierniki.SelectedItems.Count > 0)

    TBarOsobyNew.Enabled = lCanNew
    TBarOsobyOpen.Enabled = (lCanNew And ListVOsoby.SelectedItems.Count = 1)
    TBarOsobyDelete.Enabled = (lCanNew And ListVOsoby.SelectedItems.Count > 0)

    ' OK and Save follow the validation result computed at the top of this method.
    BtOk.Enabled = lIsValid
    BtSave.Enabled = lIsValid
  End Sub

  ''' <summary>
  ''' The form is valid only when both type combos have a selection, a number is entered, and every
  ''' numeric box holds a decimal. No range is checked except for Sort.
  ''' </summary>
  Protected Overloads Overrides Function PVValidateForm() As CRet
    Dim lIsValid As Boolean = True
    If (IsNothing(CboTypLokalu.SelectedItem)) Then lIsValid = False
    If (IsNothing(CboTypDokumentuCzynszowego.SelectedItem)) Then lIsValid = False
    If (TxtNrLokalu.Text = "") Then lIsValid = False
    If Not PVIsDecimal(TxtUdzial.Text) Then lIsValid = False
    If Not PVIsDecimal(TxtPowierzchnia.Text) Then lIsValid = False
    If Not PVIsDecimal(TxtPowierzchniaDod.Text) Then lIsValid = False
    If Not PVIsDecimal(TxtPowierzchniaDod2.Text) Then lIsValid = False
    If Not PVIsDecimal(TxtIloscOsob.Text) Then lIsValid = False
    If Not PVIsDecimal(TxtIloscIzb.Text) Then lIsValid = False
    ' Sort must fit in an Integer. For example, "3000000000" parses as a decimal but fails, and so
    ' does -2147483648, whose absolute value is one more than Integer.MaxValue.
    If Not PVIsDecimal(TxtSort.Text) OrElse Math.Abs(PVToDecimal(TxtSort.Text, 0)) > Integer.MaxValue Then lIsValid = False
    Return New CRet(lIsValid)
  End Function

  ''' <summary>
  ''' Handles the toolbar and button tags of this form. Tags it does not know go to the base class.
  ''' The Open/New cases only show a child form when its field is Nothing, and the result arrives
  ''' later through that child's PVFormEvent handler.
  ''' </summary>
  Protected Overloads Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
    Dim lRet As New CRet
    Dim lLokal As CLokal = Item
    Dim lSkladnikDlaLokalu As CSkladnikDlaLokalu
    Dim lMiernikLokalu As CMiernikLokalu
    Dim lOsobaLokalu As COsobaLokalu = Nothing

    Select Case lStrTag
      Case "PLATNIK"
        ' The payer form edits the whole Platnicy collection. The result is written back only on
        ' OK, in fPlatnicyLokalu_PVFormEvent.
        If IsNothing(fPlatnicyLokalu) Then
          fPlatnicyLokalu = New frmPlatnicyLokalu
          fPlatnicyLokalu.Item = lLokal.Platnicy
          fPlatnicyLokalu.Show()
          fPlatnicyLokalu.PVSetFocus("DEFAULT")
        End If
      Case "NEWSKLADNIK"
        If IsNothing(fSkladniki) Then
          ' The component and set pickers are forms provided by ObjApp rather than new instances.
          ' Their fields are released in frmLokal_FormClosed, not only on their CLOSE events.
          fSkladniki = ObjApp.fSkladniki
          fSkladniki.Show()
          fSkladniki.SetFocus()
        End If

      Case "NEWZESTAW"
        If IsNothing(fZestawySkladnikow) Then
          fZestawySkladnikow = ObjApp.fZestawySkladnikow
          fZestawySkladnikow.Show()
          fZestawySkladnikow.SetFocus()
        End If

      Case "OPENSKLADNIK"
        If IsNothing(fSkladnikDlaLokalu) Then
          fSkladnikDlaLokalu = New frmSkladnikDlaLokalu
          ' Rows can be hidden by the set filter, so the row position does not match the
          ' collection position. The CSkladnikDlaLokalu stored in the row's CTag supplies its own
          ' Index instead.
          fSkladnikDlaLokalu.Item = lLokal.Skladniki(CType(CType(ListVSkladniki.SelectedItems(0).Tag, CTag).Item, CSkladnikDlaLokalu).Index)
          fSkladnikDlaLokalu.Show()
          fSkladnikDlaLokalu.PVSetFocus("DEFAULT")
        End If

      Case "DELETESKLADNIK"
        ' The selected items are resolved into an array first. FillListVSkladniki clears the list
        ' after each removal, which empties SelectedItems, so they cannot be read inside the
        ' deletion loop.
        Dim aSkladniki(ListVSkladniki.SelectedItems.Count - 1) As CSkladnikDlaLokalu
        For i As Integer = 0 To aSkladniki.Length - 1
          aSkladniki(i) = lLokal.Skladniki(CType(CType(ListVSkladniki.SelectedItems(i).Tag, CTag).Item, CSkladnikDlaLokalu).Index)
        Next
        For Each lSkladnikDlaLokalu In aSkladniki
          ' Each selected item is confirmed on its own. DefaultButton2 makes No the default
          ' answer, and answering No skips only that item. A removal here changes only the
          ' in-memory Skladniki collection.
          If MsgBox("Usunąć składnik " & lSkladnikDlaLokalu.Skladnik.Nazwa & "?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
            lLokal.Skladniki.Remove(lSkladnikDlaLokalu)
            FillListVSkladniki()
          End If
        Next

        PVKlawisze()

      Case "NEWMIERNIK"
        If IsNothing(fMiernikLokalu) Then
          fMiernikLokalu = New frmMiernikLokalu
          fMiernikLokalu.Item = New CMiernikLokalu(lLokal)
          fMiernikLokalu.Show()
          fMiernikLokalu.PVSetFocus("DEFAULT")
        End If

      Case "OPENMIERNIK"
        If IsNothing(fMiernikLokalu) Then
          fMiernikLokalu = New frmMiernikLokalu
          ' For meters, the row position is used directly as the collection index. This holds
          ' because FillListVMierniki adds one row per meter, in collection order, with no filter.
          fMiernikLokalu.Item = lLokal.Mierniki(Me.ListVMierniki.SelectedItems(0).Index)
          fMiernikLokalu.Show()
          fMiernikLokalu.PVSetFocus("DEFAULT")
        End If

      Case "DELETEMIERNIK"
        Dim aMierniki(ListVMierniki.SelectedItems.Count - 1) As CMiernikLokalu
        For i As Integer = 0 To aMierniki.Length - 1
          aMierniki(i) = lLokal.Mierniki(ListVMierniki.SelectedItems(i).Index)
        Next
        For Each lMiernikLokalu In aMierniki
          If MsgBox("Usunąć miernik nr " & lMiernikLokalu.Miernik.NrMiernika & "?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
            lLokal.Mierniki.Remove(lMiernikLokalu)
            ' Each confirmed meter removal is saved at once. The result of the last Save is what
            ' PVButtonClick returns.
            lRet = lLokal.Mierniki.Save()
            FillListVMierniki()
          End If
        Next

        PVKlawisze()

      Case "NEWOSOBA"
        ' Persons are picked from a dictionary form with no type restriction. The picked entry
        ' comes back in fPozycjeSlownikow_PVFormEvent.
        Me.fPozycjeSlownikow = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
        fPozycjeSlownikow.Show()
        fPozycjeSlownikow.PVSetFocus()

      Case "OPENOSOBA"
        If IsNothing(fOsobaLokalu) Then
          fOsobaLokalu = New frmOsobaLokalu
          ' As with meters, the row position equals the collection index, because FillListVOsoby
          ' lists every person in order.
          fOsobaLokalu.Item = lLokal.Osoby(ListVOsoby.SelectedItems(0).Index)
          fOsobaLokalu.Show()
          fOsobaLokalu.PVSetFocus("DEFAULT")
        End If

      Case "DELETEOSOBA"
        Dim aOsoby(ListVOsoby.SelectedItems.Count - 1) As COsobaLokalu
        For i As Integer = 0 To aOsoby.Length - 1
          aOsoby(i) = lLokal.Osoby(ListVOsoby.SelectedItems(i).Index)
        Next
        For Each lOsobaLokalu In aOsoby
          If MsgBox("Usunąć powiązanie osoby " & lOsobaLokalu.Osoba.Nazwa & "?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
            lLokal.Osoby.Remove(lOsobaLokalu)
            lRet = lLokal.Osoby.Save()
            FillListVOsoby()
          End If
        Next

        PVKlawisze()
      Case Else
        Return MyBase.PVButtonClick(lStrTag)
    End Select
    Return lRet
  End Function

  ''' <summary>
  ''' Rebuilds the component list, filtered by the selected set. lIndex selects the row whose item
  ''' Index matches, not the row at that position. lId selects by database Id. A value of -1
  ''' disables either match.
  ''' </summary>
  Private Sub FillListVSkladniki(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
    Dim lLokal As CLokal = Item
    ListVSkladniki.Items.Clear()
    Dim lItem As ListViewItem
    Dim lSkladnikDlaLokalu As CSkladnikDlaLokalu
    ' The selected set's Id is the filter. Id 0 (the extra "all sets" item) shows every component.
    Dim lIsFilter As Integer = CType(CboZestawSkladnikow.SelectedItem, CListItem).Id

    ' The price column shows the net or the gross price depending on the item's VatOd. The header
    ' is renamed here so that it matches the values added below.
    If lLokal.VatOd = CApp.eVatOd.Netto Then
      CHSkladnikCena.Text = "Cena netto"
    Else : CHSkladnikCena.Text = "Cena brutto"
    End If

    For Each lSkladnikDlaLokalu In lLokal.Skladniki
      If lIsFilter = 0 OrElse lIsFilter = lSkladnikDlaLokalu.Skladnik.ZestawSkladnikow.Id Then
        lItem = ListVSkladniki.Items.Add(lSkladnikDlaLokalu.Skladnik.Nazwa)
        ' The CTag keeps a reference to the component itself. OPENSKLADNIK and DELETESKLADNIK rely
        ' on it to reach the item behind a row.
        lItem.Tag = New CTag(0, lSkladnikDlaLokalu)

        lItem.SubItems.Add(Format(lSkladnikDlaLokalu.Ilosc, "0.0000"))
        lItem.SubItems.Add(lSkladnikDlaLokalu.Jm.Nazwa)

        If lLokal.VatOd = CApp.eVatOd.Netto Then
          lItem.SubItems.Add(Format(lSkladnikDlaLokalu.CenaNetto, "### ### ##0.00"))
        Else : lItem.SubItems.Add(Format(lSkladnikDlaLokalu.CenaBrutto, "### ### ##0.00"))
        End If

        lItem.SubItems.Add(lSkladnikDlaLokalu.StawkaVat.Nazwa)
        lItem.SubItems.Add(Format(lSkladnikDlaLokalu.WrNetto, "### ### ##0.00"))
        lItem.SubItems.Add(Format(lSkladnikDlaLokalu.WrBrutto, "### ### ##0.00"))
        lItem.SubItems.Add(lSkladnikDlaLokalu.TypDokumentuCzynszowego.Symbol & " " & lSkladnikDlaLokalu.TypDokumentuCzynszowego.Nazwa)

        ' Image 0 marks an active component and image 1 an inactive one.
        If lSkladnikDlaLokalu.Akt = CApp.YesNo.Yes Then lItem.ImageIndex = 0 Else lItem.ImageIndex = 1

        If lId >= 0 Then
          If lSkladnikDlaLokalu.Id = lId Then
            lItem.Selected = True
            lItem.Focused = True
          End If
        End If

        ' This compares the item's Index property, so the right row is found even when earlier
        ' items are filtered out.
        If lIndex >= 0 And lSkladnikDlaLokalu.Index = lIndex Then
          lItem.Selected = True
          lItem.Focused = True
        End If
      End If
    Next

    ' The total covers the Aktywne scope of the whole collection, so it does not depend on the set
    ' filter applied to the rows above.
    TxtWrBrutto.Text = Format(lLokal.Skladniki.WrBrutto(CSkladnikiLokalu.eZakres.Aktywne), "### ### ##0.00")
  End Sub

  ''' <summary>
  ''' Rebuilds the person list in collection order. lId selects by Id, and lIndex selects by row
  ''' position, but only if that row exists.
  ''' </summary>
  Private Sub FillListVOsoby(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
    Dim lLokal As CLokal = Item
    ListVOsoby.Items.Clear()
    Dim lItem As ListViewItem
    Dim lOsobaLokalu As COsobaLokalu

    For Each lOsobaLokalu In lLokal.Osoby
      lItem = ListVOsoby.Items.Add(lOsobaLokalu.RodzajOsoby.Nazwa)
      lItem.SubItems.Add(lOsobaLokalu.Osoba.Nazwa)
      lItem.ImageIndex = 3
      lItem.SubItems.Add(lOsobaLokalu.Osoba.Ulica & ", " & lOsobaLokalu.Osoba.Poczta)
      lItem.SubItems.Add(Format(lOsobaLokalu.UdzialWLokalu, "0.0000"))
      lItem.SubItems.Add(lOsobaLokalu.Osoba.Telefon)

      If lId >= 0 Then
        If lOsobaLokalu.Id = lId Then
          lItem.Selected = True
          lItem.Focused = True
        End If
      End If
    Next

    ' The range check ignores an index past the end. A negative index, such as one not yet set on
    ' a new item, selects nothing.
    If lIndex >= 0 And (ListVOsoby.Items.Count - 1) >= lIndex Then
      ListVOsoby.Items(lIndex).Selected = True
      ListVOsoby.Items(lIndex).Focused = True
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the meter list in collection order, so row position equals collection index.
  ''' Selection by lId or lIndex works as in FillListVOsoby.
  ''' </summary>
  Private Sub FillListVMierniki(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
    Dim lLokal As CLokal = Item
    ListVMierniki.Items.Clear()
    Dim lItem As ListViewItem
    Dim lMiernikLokalu As CMiernikLokalu

    For Each lMiernikLokalu In lLokal.Mierniki
      lItem = ListVMierniki.Items.Add(lMiernikLokalu.Miernik.TypMiernika.Nazwa)
      lItem.SubItems.Add(lMiernikLokalu.Miernik.NrMiernika)

      ' Image 2 marks an active meter and image 1 an inactive one.
      If lMiernikLokalu.Aktywny = CApp.YesNo.Yes Then lItem.ImageIndex = 2 Else lItem.ImageIndex = 1
      lItem.SubItems.Add(Format(lMiernikLokalu.Wskaznik, "### ##0.0000"))
      lItem.SubItems.Add(Format(lMiernikLokalu.Miernik.StanPoczatkowy.StanAktualny, "### ##0.0000"))
      lItem.SubItems.Add(Format(lMiernikLokalu.Miernik.DataDo, "yyyy-MM-dd"))
      lItem.SubItems.Add(Format(lMiernikLokalu.WspWyrownawczy, "### ##0.0000"))

      If lId >= 0 Then
        If lMiernikLokalu.Id = lId Then
          lItem.Selected = True
          lItem.Focused = True
        End If
      End If
    Next

    ' The bounds check keeps a stale index from throwing after rows are removed.
    If lIndex >= 0 And (ListVMierniki.Items.Count - 1) >= lIndex Then
      ListVMierniki.Items(lIndex).Selected = True
      ListVMierniki.Items(lIndex).Focused = True
    End If
  End Sub


  ''' <summary>
  ''' On OK, the edited payer collection replaces the one on the CLokal and the payer and owner
  ''' boxes are refreshed. CLOSE clears the field so that the payer form can be opened again.
  ''' </summary>
  Private Sub fPlatnicyLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPlatnicyLokalu.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lLokal.Platnicy = e.Item
        FillTxtPlatnikWlasciciel()
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlatnicyLokalu = Nothing
    End Select
  End Sub

  ''' <summary>
  ''' Setting a WithEvents field to Nothing detaches its handlers. Forms shared through ObjApp then
  ''' stop raising events into this closed form, even if they are still open.
  ''' </summary>
  Private Sub frmLokal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    fSkladniki = Nothing
    fZestawySkladnikow = Nothing
    fPozycjeSlownikow = Nothing
  End Sub

  ''' <summary>
  ''' On OK, the picked component is turned into a new CSkladnikDlaLokalu for this item and opened
  ''' for editing. Nothing is added to the collection until that editor returns OK.
  ''' </summary>
  Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fSkladniki.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fSkladniki = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lSkladnik As CSkladnik = e.Item
        ' A component already assigned to this item is ignored without a message.
        If Not lLokal.Skladniki.ExistSkladnik(lSkladnik) Then
          Dim lSkladnikDlaLokalu As New CSkladnikDlaLokalu(lLokal)
          ' New objects are built from the Ids of the component's Skladnik, Jm and StawkaVat
          ' rather than sharing the picked instances.
          lSkladnikDlaLokalu.Skladnik = New CSkladnik(lSkladnik.Id)
          lSkladnikDlaLokalu.Jm = New CJm(lSkladnik.Jm.Id)
          lSkladnikDlaLokalu.StawkaVat = New CStawkaVat(lSkladnik.StawkaVat.Id)

          ' The starting quantity follows the unit type. For example, with Powierzchnia 50 and
          ' PowierzchniaDod 10, M2_M2Dod gives 60, while Lokal always gives 1. Unlisted unit types
          ' take the component's own Ilosc.
          Select Case lSkladnik.Jm.Typ
            Case CJm.eJmTyp.Lokal
              lSkladnikDlaLokalu.Ilosc = 1
            Case CJm.eJmTyp.M2
              lSkladnikDlaLokalu.Ilosc = lLokal.Powierzchnia
            Case CJm.eJmTyp.M2Dod
              lSkladnikDlaLokalu.Ilosc = lLokal.PowierzchniaDod
            Case CJm.eJmTyp.M2Dod2
              lSkladnikDlaLokalu.Ilosc = lLokal.PowierzchniaDod2
            Case CJm.eJmTyp.M2_M2Dod
              lSkladnikDlaLokalu.Ilosc = lLokal.Powierzchnia + lLokal.PowierzchniaDod
            Case CJm.eJmTyp.M2_M2Dod2
              lSkladnikDlaLokalu.Ilosc = lLokal.Powierzchnia + lLokal.PowierzchniaDod2
            Case CJm.eJmTyp.M2Dod_M2Dod2
              lSkladnikDlaLokalu.Ilosc = lLokal.PowierzchniaDod + lLokal.PowierzchniaDod2
            Case CJm.eJmTyp.M2_M2Dod_M2Dod2
              lSkladnikDlaLokalu.Ilosc = lLokal.Powierzchnia + lLokal.PowierzchniaDod + lLokal.PowierzchniaDod2
            Case CJm.eJmTyp.Osoba
              lSkladnikDlaLokalu.Ilosc = lLokal.IloscOsob
            Case CJm.eJmTyp.Udzial
              lSkladnikDlaLokalu.Ilosc = lLokal.Udzial
            Case Else
              lSkladnikDlaLokalu.Ilosc = lSkladnik.Ilosc
          End Select
          lSkladnikDlaLokalu.CenaNetto = lSkladnik.CenaNetto
          lSkladnikDlaLokalu.CenaBrutto = lSkladnik.CenaBrutto
          ' A new component inherits the document type of the item when one is set.
          If Not IsNothing(lLokal.TypDokumentuCzynszowego) Then lSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lLokal.TypDokumentuCzynszowego.Id)

          ' If a component editor is already open, the prepared component is dropped, so only one
          ' component can be edited at a time.
          If IsNothing(fSkladnikDlaLokalu) Then
            fSkladnikDlaLokalu = New frmSkladnikDlaLokalu
            fSkladnikDlaLokalu.Item = lSkladnikDlaLokalu
            fSkladnikDlaLokalu.Show()
            fSkladnikDlaLokalu.PVSetFocus("DEFAULT")
          End If
        End If
    End Select
  End Sub

  ''' <summary>
  ''' On OK, an edited component with a non-negative Index replaces the entry at that position. Any
  ''' other component is appended. The list is then rebuilt with that Index selected.
  ''' </summary>
  Private Sub fSkladnikDlaLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fSkladnikDlaLokalu.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fSkladnikDlaLokalu = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lSkladnikDlaLokalu As CSkladnikDlaLokalu = e.Item
        If (lSkladnikDlaLokalu.Index >= 0) Then
          lLokal.Skladniki(lSkladnikDlaLokalu.Index) = lSkladnikDlaLokalu
        Else
          lLokal.Skladniki.Add(lSkladnikDlaLokalu)
        End If
        FillListVSkladniki(lSkladnikDlaLokalu.Index)
    End Select
  End Sub

  ''' <summary>
  ''' Changing the set filter, including the selection made while PVFillForm fills the combo,
  ''' rebuilds the component list.
  ''' </summary>
  Private Sub CboZestawSkladnikow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboZestawSkladnikow.SelectedIndexChanged
    FillListVSkladniki()
  End Sub

  ''' <summary>
  ''' On OK, the chosen set is applied to the item through AddZestawSkladnikow. On failure, the
  ''' returned CRet shows its message and the list stays unchanged.
  ''' </summary>
  Private Sub fZestawySkladnikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZestawySkladnikow.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fZestawySkladnikow = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lZestawSkladnikow As CZestawSkladnikow = e.Item

        Dim lRet As CRet
        Dim lskladniki As New CSkladniki(ObjApp.Db)
        ' The full component catalogue is loaded from the database and passed along with the set.
        lskladniki.FillCollection(True)
        lRet = lLokal.AddZestawSkladnikow(lZestawSkladnikow, lskladniki)
        If lRet.BResult Then
          FillListVSkladniki()
        Else
          lRet.MessageBox("Przypisywanie zestawu składników", MsgBoxStyle.Information)
        End If
    End Select

  End Sub

  ''' <summary>
  ''' The meter editor can report a saved meter through ADD_ITEM or UPD_ITEM while it stays open,
  ''' not only through OK. The same Index rule as for components decides between replacing and
  ''' appending.
  ''' </summary>
  Private Sub fMiernikLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fMiernikLokalu.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fMiernikLokalu = Nothing
      ' A saved meter, added or changed, is stored just like on OK.
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
        Dim lMiernikLokalu As CMiernikLokalu = e.Item
        If (lMiernikLokalu.Index >= 0) Then
          lLokal.Mierniki(lMiernikLokalu.Index) = lMiernikLokalu
        Else
          lLokal.Mierniki.Add(lMiernikLokalu)
        End If
        FillListVMierniki(lMiernikLokalu.Index)
    End Select
  End Sub

  ''' <summary>
  ''' The type-of-document combo takes part in validation, so clicking it recalculates OK and Save.
  ''' </summary>
  Private Sub CboTypNaliczenia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTypDokumentuCzynszowego.Click
    PVKlawisze()
  End Sub

  ''' <summary>
  ''' The three list handlers only refresh button states, because Open needs exactly one selected
  ''' row and Delete needs at least one.
  ''' </summary>
  Private Sub ListVSkladniki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVSkladniki.SelectedIndexChanged
    PVKlawisze()
  End Sub

  Private Sub ListVOsoby_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVOsoby.SelectedIndexChanged
    PVKlawisze()
  End Sub

  Private Sub ListVMierniki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVMierniki.SelectedIndexChanged
    PVKlawisze()
  End Sub

  ''' <summary>
  ''' For a new item (Id 0), a numeric number is copied into Sort when the number box loses focus.
  ''' For example, "12" sets Sort to 12. Non-numeric numbers leave Sort alone.
  ''' </summary>
  Private Sub TxtNrLokalu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNrLokalu.Leave
    Dim lLokal As CLokal = Item
    If lLokal.Id = 0 Then
      If IsNumeric(TxtNrLokalu.Text) Then TxtSort.Text = CInt(TxtNrLokalu.Text)
    End If
  End Sub

  ''' <summary>
  ''' The Cecha list is loaded on the first drop-down only. Once it has items, later drop-downs
  ''' reuse them.
  ''' </summary>
  Private Sub CboCecha_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCecha.DropDown
    If CboCecha.Items.Count = 0 Then
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
      ObjApp.FillCboCechyLokalu(CboCecha)
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End If

  End Sub

  ''' <summary>
  ''' On OK, the person link is replaced in place or appended by the same Index rule, and the person
  ''' list is rebuilt with that row selected.
  ''' </summary>
  Private Sub fOsobaLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fOsobaLokalu.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fOsobaLokalu = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lOsobaLokalu As COsobaLokalu = e.Item
        If (lOsobaLokalu.Index >= 0) Then
          lLokal.Osoby(lOsobaLokalu.Index) = lOsobaLokalu
        Else
          lLokal.Osoby.Add(lOsobaLokalu)
        End If
        FillListVOsoby(lOsobaLokalu.Index)
    End Select
  End Sub

  ''' <summary>
  ''' On OK, a dictionary entry not yet linked to this item becomes a new COsobaLokalu, which is
  ''' opened for editing. It is added to Osoby only when that editor returns OK.
  ''' </summary>
  Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
    Dim lLokal As CLokal = Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPozycjeSlownikow = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lPozycjaSlownika As CPozycjaSlownika = e.Item

        ' An entry already linked, as judged by ExistOsoba, is ignored without a message.
        If Not lLokal.Osoby.ExistOsoba(lPozycjaSlownika) Then
          Dim lOsobaLokalu As New COsobaLokalu(lLokal)
          lOsobaLokalu.Osoba = New CPozycjaSlownika(lPozycjaSlownika.Id)

          ' Unlike the other editors, this assignment does not check whether a person editor is
          ' already open.
          fOsobaLokalu = New frmOsobaLokalu
          fOsobaLokalu.Item = lOsobaLokalu
          fOsobaLokalu.Show()
          fOsobaLokalu.PVSetFocus("DEFAULT")
        End If
    End Select
  End Sub


End Class
