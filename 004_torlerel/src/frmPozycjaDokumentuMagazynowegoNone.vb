''' <summary>
''' Edit form for one warehouse document line item. PVFillForm copies the item's goods name, price,
''' quantity and value into the text boxes and loads the unit and VAT rate lists with the current
''' ids preselected. PVFillObject writes the edited values back to the item. PVKlawisze unlocks
''' price, unit and VAT only for a buffered document in an open period. It then revalidates the
''' form, refreshes the net value and enables OK and Save; combo changes call it again.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuMagazynowegoNone
  Inherits frmBaseItem

  Private Sub frmPozycjaDokumentuMagazynowegoNone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.AcceptButton = Me.BtOk
  End Sub

  Protected Overrides Sub PVFillForm()
    Dim ObjItem As CPozycjaDokumentuMagazynowego
    ObjItem = CType(Me.Item, CPozycjaDokumentuMagazynowego)

    Me.TxtNazwa.Text = ObjItem.Towar.Nazwa
    Me.TxtCenaNetto.Text = Format(ObjItem.CenaNetto, "### ### ##0.00")
    Me.TxtIlosc.Text = Format(ObjItem.Ilosc, "### ##0.0000")
    Me.TxtWrNetto.Text = Format(ObjItem.WrNetto, "### ### ##0.00")

    ' Each combo is filled from a full table query, and the item's current id is passed as the
    ' entry to preselect.
    MdlMain.ObjApp.FillAnyCbo(Me.CboJm, "SELECT * FROM tbJm", New CListItem(ObjItem.Jm.Id), Nothing)
    MdlMain.ObjApp.FillAnyCbo(Me.CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(ObjItem.StawkaVat.Id), Nothing)

    Me.FillTxtWr()
  End Sub

  Protected Overrides Sub PVFillObject()
    Dim ObjItem As CPozycjaDokumentuMagazynowego
    ObjItem = CType(Me.Item, CPozycjaDokumentuMagazynowego)

    ' The precision argument is 4 for quantity and 2 for price, matching the digits shown by the
    ' display formats.
    ObjItem.Ilosc = PVToDecimal(Me.TxtIlosc.Text, 4)
    ObjItem.CenaNetto = PVToDecimal(Me.TxtCenaNetto.Text, 2)
    ObjItem.Jm = New CJm(CType(Me.CboJm.SelectedItem, CListItem).Id)
    ObjItem.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim BEnabled As Boolean
    Dim bEdit As Boolean

    Dim ObjItem As CPozycjaDokumentuMagazynowego
    ObjItem = CType(Me.Item, CPozycjaDokumentuMagazynowego)
    bEdit = True
    ' Both conditions are evaluated because And does not short-circuit; the quantity box is not
    ' locked here.
    bEdit = (CType(ObjItem.Parent, CDokumentMagazynowy).Status = CBaseDokument.eStatusType.Bufor And CType(ObjItem.Parent, CDokumentMagazynowy).Okres.Status = COkres.StatusOkresu.Otwarty)

    Me.TxtCenaNetto.Enabled = bEdit
    Me.CboJm.Enabled = bEdit
    Me.CboStawkaVat.Enabled = bEdit

    BEnabled = Me.PVValidateForm.BResult
    Me.FillTxtWr()

    Me.BtOk.Enabled = BEnabled
    Me.BtSave.Enabled = BEnabled
  End Sub
  Protected Overrides Function PVValidateForm() As CRet

    '-sprawdzam ilośc
    Dim BResult As Boolean = True
    If Not IsNumeric(Me.TxtIlosc.Text.Replace(" ", "")) Then BResult = False
    ' The nested If parses only numeric text; quantity must be strictly positive, so "0" fails,
    ' while the price check below accepts zero.
    If IsNumeric(Me.TxtIlosc.Text.Replace(" ", "")) Then If Not PVToDecimal(Me.TxtIlosc.Text, 4) > 0 Then BResult = False

    '-cena netto
    If Not IsNumeric(Me.TxtCenaNetto.Text.Replace(" ", "")) Then BResult = False
    If IsNumeric(Me.TxtCenaNetto.Text.Replace(" ", "")) Then If Not PVToDecimal(Me.TxtCenaNetto.Text, 2) >= 0 Then BResult = False

    '-Jednostka miarowa
    If IsNothing(Me.CboJm.SelectedItem) Then BResult = False

    '-sprwadzam stawke vat
    If IsNothing(Me.CboStawkaVat.SelectedItem) Then BResult = False

    PVValidateForm = New CRet(BResult)
  End Function
  Private Sub FillTxtWr()
    Dim ObjItem As CPozycjaDokumentuMagazynowego
    Dim ObjDmWz As CPozycjaDokumentuMagazynowego
    ObjItem = CType(Me.Item, CPozycjaDokumentuMagazynowego)

    If Me.PVValidateForm.BResult Then
      ' A throwaway item on the same parent computes the net value from the typed values, so the
      ' edited item stays unchanged until PVFillObject runs.
      ObjDmWz = New CPozycjaDokumentuMagazynowego(CType(ObjItem.Parent, CDokumentMagazynowy))
      ObjDmWz.Ilosc = PVToDecimal(Me.TxtIlosc.Text, 4)
      ObjDmWz.CenaNetto = PVToDecimal(Me.TxtCenaNetto.Text, 2)
      ObjDmWz.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)

      Me.TxtWrNetto.Text = Format(ObjDmWz.WrNetto, "### ### ##0.00")
    Else
      ' When the form is invalid, the value box shows zero instead of a stale figure.
      Me.TxtWrNetto.Text = Format(0, "### ### ##0.00")
    End If
  End Sub

  ''' <summary>
  ''' A unit or VAT change reruns PVKlawisze, which revalidates, toggles the buttons and refreshes
  ''' the net value.
  ''' </summary>
  Private Sub CboJm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJm.SelectedIndexChanged
    Me.PVKlawisze()
  End Sub

  Private Sub CboStawkaVat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStawkaVat.SelectedIndexChanged
    Me.PVKlawisze()
  End Sub

End Class
