''' <summary>
''' Edits one VAT document line: it loads the item's period, VAT type, VAT rate, amounts, deduction
''' percentage and date into controls, writes them back to the item, and validates them. BFillForm
''' holds back recalculation while controls are being loaded. After loading, a change to the net
''' amount recomputes VAT and gross from the cached rate, and a change to VAT or to the percentage
''' recomputes the deductible amounts. PVKlawisze shows the date only for two correction types,
''' enables the percentage only for purchase registers, and enables OK/Save from PVValidateForm.
''' Choosing a VAT type copies that type's default deduction percentage.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuVat
  Inherits frmBaseItem

  Private mvarTypVat As New CTypVat
  Private mvarStawkaVat As New CStawkaVat
  ''' <summary>
  ''' Starts True so that handlers fired before PVFillForm ends do not recompute anything.
  ''' </summary>
  Private BFillForm As Boolean = True

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Protected Overrides Sub PVFillForm()
    Dim Item As CPozycjaDokumentuVat

    Item = MyBase.Item

    ' Set before the combos and text boxes are filled, so the change handlers they fire leave the
    ' loaded amounts untouched.
    BFillForm = True

    Me.Text = Item.FriendName()

    ' Entry with Id 0 lets the period stay unassigned; PVFillObject maps Id 0 back to Nothing.
    Dim mvarListItem As New CListItem(0, "Nie przypis.")
    If IsNothing(Item.Okres) = False Then
      ' The item's own period is added by Id even when it no longer matches the open-period
      ' filter, so the saved choice can still be selected.
      ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE (Status = 0 AND Miesiac > 0) OR Id = " & Item.Okres.Id & " ORDER BY Rok, Miesiac", New CListItem(Item.Okres.Id), mvarListItem)
    Else
      ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0  ORDER BY Rok, Miesiac", New CListItem(0), mvarListItem)
    End If

    ' Only VAT types whose Rodzaj matches the parent document's register are offered; the enum is
    ' cast to Integer to build the SQL.
    ObjApp.FillAnyCbo(CboTypVat, "SELECT * FROM tbTypyVat WHERE Rodzaj = " & CType(CType(Item.Parent, CDokumentVat).RejestrVat.Rodzaj, Integer) & " ORDER BY Nazwa", New CListItem(Item.TypVat.Id), Nothing)
    ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat ORDER BY Stawka", New CListItem(Item.StawkaVat.Id), Nothing)

    TxtWrNetto.Text = Format(Item.WrNetto, "### ### ##0.00")
    TxtWrVat.Text = Format(Item.WrVat, "### ### ##0.00")
    TxtWrBrutto.Text = Format(Item.WrBrutto, "### ### ##0.00")

    TxtProcOdliczenia.Text = Format(Item.ProcentOdliczenia, "### ### ##0.00")
    TxtWrNettoDoOdliczenia.Text = Format(Item.WrNettoDoOdliczenia, "### ### ##0.00")
    TxtWrVatDoOdliczenia.Text = Format(Item.WrVatDoOdliczenia, "### ### ##0.00")
    ' A missing or empty date is shown as today; PVFillObject keeps it only for the two correction
    ' types.
    If IsNothing(Item.DataTpDz) = True OrElse Item.DataTpDz = CApp.EmptyDate Then
      DtDataTpDz.Value = Now.Date
    Else
      DtDataTpDz.Value = Item.DataTpDz
    End If
    BFillForm = False

    ' Runs with BFillForm already False, so mvarTypVat is cached, the percentage is set from that
    ' type, and the deductible amounts and buttons are refreshed.
    CboTypVat_SelectedIndexChanged(CboTypVat, New EventArgs)
  End Sub

  Protected Overrides Sub PVFillObject()
    Dim Item As CPozycjaDokumentuVat

    Item = MyBase.Item

    Item.TypVat = New CTypVat((CType(CboTypVat.SelectedItem, CListItem).Id))

    ' Only the Art. 89a ust. 1 and ust. 4 correction types store a date; every other type stores
    ' CApp.EmptyDate.
    Select Case Item.TypVat.TypPod
      Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1
        Item.DataTpDz = DtDataTpDz.Value
      Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4
        Item.DataTpDz = DtDataTpDz.Value
      Case Else
        Item.DataTpDz = CApp.EmptyDate
    End Select

    Item.StawkaVat = New CStawkaVat((CType(CboStawkaVat.SelectedItem, CListItem).Id))
    ' Id 0 is the "Nie przypis." entry and means no period.
    If CType(CboOkres.SelectedItem, CListItem).Id > 0 Then
      Item.Okres = New COkres((CType(CboOkres.SelectedItem, CListItem).Id))
    Else
      Item.Okres = Nothing
    End If
    Item.WrNetto = PVToDecimal(TxtWrNetto.Text, 2)
    Item.WrVat = PVToDecimal(TxtWrVat.Text, 2)
    Item.WrBrutto = PVToDecimal(TxtWrBrutto.Text, 2)

    Item.ProcentOdliczenia = PVToDecimal(TxtProcOdliczenia.Text, 2)
    Item.WrNettoDoOdliczenia = PVToDecimal(TxtWrNettoDoOdliczenia.Text, 2)
    Item.WrVatDoOdliczenia = PVToDecimal(TxtWrVatDoOdliczenia.Text, 2)
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim BRet As Boolean = True
    Dim Item As CPozycjaDokumentuVat
    Dim WrNetto As Decimal = 0
    Dim WrVat As Decimal = 0
    Dim WrBrutto As Decimal = 0

    Item = MyBase.Item

    If IsNothing(CboTypVat.SelectedItem) = True Then BRet = False
    If IsNothing(CboStawkaVat.SelectedItem) = True Then BRet = False

    ' Net, VAT, gross and deductible VAT must all parse, and an all-zero row is rejected.
    If PVIsDecimal(TxtWrNetto.Text) = True And PVIsDecimal(TxtWrVat.Text) = True And PVIsDecimal(TxtWrBrutto.Text) = True And PVIsDecimal(TxtWrVatDoOdliczenia.Text) = True Then
      WrNetto = PVToDecimal(TxtWrNetto.Text, 2)
      WrVat = PVToDecimal(TxtWrVat.Text, 2)
      WrBrutto = PVToDecimal(TxtWrBrutto.Text, 2)
      If WrNetto = 0 And WrVat = 0 And WrBrutto = 0 Then BRet = False
      ' Only a warning: BRet is not changed. For example, 100 + 23 against a gross of 122 shows
      ' the icon but still passes.
      PicStatus.Visible = ((WrNetto + WrVat) <> WrBrutto)
    Else
      BRet = False
      PicStatus.Visible = True
    End If
    If PVIsDecimal(TxtProcOdliczenia.Text) = False Then BRet = False
    If PVIsDecimal(TxtWrNettoDoOdliczenia.Text) = False Then BRet = False
    If PVIsDecimal(TxtWrVatDoOdliczenia.Text) = False Then BRet = False

    If PVIsDecimal(TxtProcOdliczenia.Text) = True Then
      ' Both ends are allowed, so 0 and 100 pass and 100.5 fails.
      If PVToDecimal(TxtProcOdliczenia.Text, 2) > 100 Or PVToDecimal(TxtProcOdliczenia.Text, 2) < 0 Then BRet = False
    End If

    Return New CRet(BRet)
  End Function

  Protected Overrides Sub PVKlawisze()
    Dim BEnabled As Boolean
    Dim Item As CPozycjaDokumentuVat

    Item = MyBase.Item

    Dim TypPod As Nullable(Of CTypVat.eTypPod) = Nothing
    ' With nothing selected, TypPod stays Nothing and the Case Else branch hides the date.
    If IsNothing(CboTypVat.SelectedItem) = False Then TypPod = New CTypVat((CType(CboTypVat.SelectedItem, CListItem).Id)).TypPod

    Select Case TypPod
      Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1
        LblData.Text = "Termin pł."
        LblData.Visible = True
        DtDataTpDz.Visible = True
      Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4
        LblData.Text = "Data zapł."
        LblData.Visible = True
        DtDataTpDz.Visible = True
      Case Else
        DtDataTpDz.Visible = False
        LblData.Visible = False
        LblData.Text = "Data"
    End Select

    ' Deductible amounts are always computed, never typed.
    TxtProcOdliczenia.Enabled = (CType(Item.Parent, CDokumentVat).RejestrVat.Rodzaj = CRejestrVat.eRodzajVat.Zakup)
    TxtWrVatDoOdliczenia.Enabled = False
    TxtWrNettoDoOdliczenia.Enabled = False

    ' Every recalculation passes through here through FillTxtDoOdliczenia, so the buttons follow
    ' the current validity.
    BEnabled = PVValidateForm().BResult
    Me.BtOk.Enabled = BEnabled
    Me.BtSave.Enabled = BEnabled
  End Sub

  Private Sub TxtWrNetto_TextChanged(sender As Object, e As EventArgs) Handles TxtWrNetto.TextChanged
    FillTxtWrVatWrBrutto()
  End Sub

  Private Sub TxtWrVat_TextChanged(sender As Object, e As EventArgs) Handles TxtWrVat.TextChanged
    ' Gross is not recomputed when VAT is typed by hand; only the deductible amounts are.
    FillTxtDoOdliczenia()
  End Sub

  Private Sub FillTxt()
    If BFillForm = False Then FillTxtWrVatWrBrutto()
  End Sub

  Private Sub FillTxtWrVatWrBrutto()
    If BFillForm = False And PVIsDecimal(TxtWrNetto.Text) = True Then
      ' For example, net 1000 at rate 23 gives VAT 230.00 and gross 1230. Setting this text also
      ' fires TxtWrVat_TextChanged, so the deductible amounts are computed once there and again
      ' below.
      TxtWrVat.Text = Format(((PVToDecimal(TxtWrNetto.Text, 2) * mvarStawkaVat.Stawka) / 100), "### ### ##0.00")
      ' The sum goes into the box without the format mask used elsewhere.
      TxtWrBrutto.Text = PVToDecimal(TxtWrNetto.Text, 2) + PVToDecimal(TxtWrVat.Text, 2)
      FillTxtDoOdliczenia()
    End If
  End Sub

  Private Sub TxtProcOdliczenia_TextChanged(sender As Object, e As EventArgs) Handles TxtProcOdliczenia.TextChanged
    If BFillForm = False Then FillTxtDoOdliczenia()
  End Sub

  Private Sub FillTxtDoOdliczenia()

    If BFillForm = False Then

      If PVIsDecimal(TxtProcOdliczenia.Text) = True And PVIsDecimal(TxtWrNetto.Text) = True And PVIsDecimal(TxtWrVat.Text) = True Then
        ' For example, net 1000, VAT 230 and 50 percent give 500.00 and 115.00.
        TxtWrNettoDoOdliczenia.Text = Format(PVToDecimal(TxtWrNetto.Text, 2) * PVToDecimal(TxtProcOdliczenia.Text, 2) / 100, "### ### ##0.00")
        TxtWrVatDoOdliczenia.Text = Format(PVToDecimal(TxtWrVat.Text, 2) * PVToDecimal(TxtProcOdliczenia.Text, 2) / 100, "### ### ##0.00")
      End If
      PVKlawisze()
    End If

  End Sub

  Private Sub CboTypVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTypVat.SelectedIndexChanged
    ' With no selection, the previously cached type is kept. If the id is not in the cached
    ' collection, the collection is refilled once and looked up again.
    If IsNothing(CboTypVat.SelectedItem) = False Then mvarTypVat = ObjApp.TypyVat.ItemById(CType(CboTypVat.SelectedItem, CListItem).Id)
    If IsNothing(mvarTypVat) = True Then
      ObjApp.TypyVat.FillCollection(True)
      mvarTypVat = ObjApp.TypyVat.ItemById(CType(CboTypVat.SelectedItem, CListItem).Id)
    End If
    If BFillForm = False And IsNothing(mvarTypVat) = False Then
      TxtProcOdliczenia.Text = mvarTypVat.ProcentOdliczenia
      FillTxtDoOdliczenia()
    End If
  End Sub

  Private Sub CboStawkaVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboStawkaVat.SelectedIndexChanged
    ' Caches the rate object whose Stawka FillTxtWrVatWrBrutto uses. FillTxt recalculates only
    ' after loading has finished.
    mvarStawkaVat = ObjApp.StawkiVat.ItemById(CType(CboStawkaVat.SelectedItem, CListItem).Id)
    FillTxt()
  End Sub
End Class
