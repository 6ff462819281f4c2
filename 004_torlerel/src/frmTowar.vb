''' <summary>
''' Edits a product (CTowar) held in Item. PVFillForm copies the object into the controls, and
''' PVFillObject writes the controls back. PVKlawisze enables fields and the OK/Save buttons from
''' the current state, and PVValidateForm decides whether the input is acceptable. PVFillForm sets
''' AllowEditName, which PVKlawisze later reads. Changing the VAT basis or the warehouse checkbox
''' re-runs PVKlawisze, so the field states follow the selection.
''' </summary>
Public NotInheritable Class frmTowar

    ''' <summary>
    ''' Cached once from the item when the form is filled; it gates editing of the name, the
    ''' precision and the warehouse flag.
    ''' </summary>
    Private AllowEditName As Boolean

    Protected Overrides Sub PVFillForm()
        Dim Tmp As CTowar = Item
        ' Loads the VAT rates so PVValidateForm can look up the selected rate with ItemById.
        ObjApp.StawkiVat.FillCollection(True)
        AllowEditName = Tmp.AllowEditName()
        Text = Tmp.FriendName()
        TxtNazwa.Text = Tmp.Nazwa
        TxtCenaNetto.Text = Format(Tmp.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(Tmp.CenaBrutto, "### ### ##0.00")
        ' The number of decimals follows Precyzja. With Precyzja 3 the mask is "0.000", so 2.5 is
        ' shown as 2.500.
        TxtIloscNaDok.Text = Format(Tmp.IloscNaDok, "0." & PVReplicateString("0", Tmp.Precyzja))
        TxtOpis.Text = Tmp.Opis
        TxtPkwiu.Text = Tmp.Pkwiu
        TxtOpisDod.Text = Tmp.OpisDod
        TxtPrecyzja.Value = Tmp.Precyzja
        TxtStanMin.Text = Format(Tmp.StanMin, "0." & PVReplicateString("0", Tmp.Precyzja))
        TxtWaga.Text = Format(Tmp.Waga, "### ##0.0000")
        TxtNrKontaMaNetto.Text = Tmp.NrKontaMaNetto
        ChkObslugaMagazynu.Checked = Tmp.ObslugaMagazynu = torlerel.CApp.YesNo.Yes
        ObjApp.FillCboVatOd(CboVatOd, Tmp.VatOd)
        ObjApp.FillAnyCbo(CboGrupaTowarow, "SELECT * FROM tbGrupyTowarow ORDER By Sort, Nazwa", New CListItem(Tmp.GrupaTowarow.Id), Nothing)
        ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(Tmp.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(Tmp.StawkaVat.Id), Nothing)
        CboJPK_GTU.Text = Tmp.JPK_GTU
        Tmp.FillCboZwolnienie(CboZwolnienie, Tmp.Zwolnienie)
        TxtZwolnieniePrzepis.Text = Tmp.ZwolnieniePrzepis
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Tmp As CTowar = Item
        Tmp.Nazwa = TxtNazwa.Text
        Tmp.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        Tmp.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
        ' Precision is stored first because the quantity and minimum-stock parses below pass
        ' Tmp.Precyzja as their decimals argument.
        Tmp.Precyzja = CShort(TxtPrecyzja.Value)
        Tmp.IloscNaDok = PVToDecimal(TxtIloscNaDok.Text, Tmp.Precyzja)
        Tmp.Opis = TxtOpis.Text
        Tmp.Pkwiu = TxtPkwiu.Text
        Tmp.OpisDod = TxtOpisDod.Text
        Tmp.StanMin = PVToDecimal(TxtStanMin.Text, Tmp.Precyzja)
        Tmp.Waga = PVToDecimal(TxtWaga.Text, 4)
        Tmp.NrKontaMaNetto = Trim(TxtNrKontaMaNetto.Text)
        Tmp.ObslugaMagazynu = IIf(ChkObslugaMagazynu.Checked, torlerel.CApp.YesNo.Yes, torlerel.CApp.YesNo.No)
        Tmp.VatOd = CType(CType(CboVatOd.SelectedItem, CListItem).Id, torlerel.CApp.eVatOd)
        Tmp.GrupaTowarow = New CGrupaTowarow(CType(CboGrupaTowarow.SelectedItem, CListItem).Id)
        Tmp.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        Tmp.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        Tmp.JPK_GTU = CboJPK_GTU.Text
        Tmp.Zwolnienie = CType(CType(CboZwolnienie.SelectedItem, CListItem).Id, torlerel.CTowar.EZwolnienie)
        Tmp.ZwolnieniePrzepis = Trim(TxtZwolnieniePrzepis.Text)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Tmp As CTowar = Item
        TxtNazwa.Enabled = AllowEditName
        ' Only the price on the side the VAT is calculated from can be typed.
        TxtCenaNetto.Enabled = Tmp.VatOd = torlerel.CApp.eVatOd.Netto
        TxtCenaBrutto.Enabled = Tmp.VatOd = torlerel.CApp.eVatOd.Brutto
        TxtPrecyzja.Enabled = AllowEditName
        TxtStanMin.Enabled = ChkObslugaMagazynu.Checked
        TxtWaga.Enabled = ChkObslugaMagazynu.Checked
        ChkObslugaMagazynu.Enabled = AllowEditName
        ' The unit can only be chosen while the record is new (Id 0).
        CboJm.Enabled = Tmp.Id = 0
        If Not IsNothing(CboZwolnienie.SelectedItem) Then    'Pierwsze wywołanie
            ' The legal-basis field opens only when an exemption other than Brak is selected.
            TxtZwolnieniePrzepis.Enabled = CType(CboZwolnienie.SelectedItem, CListItem).Id <> CTowar.EZwolnienie.Brak
        End If
        ' Validation runs on every state refresh, so OK and Save stay disabled until the whole
        ' form is acceptable.
        Dim Tmp2 As Boolean = PVValidateForm.BResult
        BtOk.Enabled = Tmp2
        BtSave.Enabled = Tmp2
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BRet As Boolean = True
        ' Most failures only clear BRet, and checking continues.
        If Trim(TxtNazwa.Text) = "" Then BRet = False
        If PVIsDecimal(TxtWaga.Text) = False Then BRet = False
        If PVIsDecimal(TxtCenaNetto.Text) = False Then BRet = False
        If PVIsDecimal(TxtCenaBrutto.Text) = False Then BRet = False
        If PVIsDecimal(TxtStanMin.Text) = False Then BRet = False
        If PVIsDecimal(TxtIloscNaDok.Text) = False Then BRet = False
        If IsNothing(CboGrupaTowarow.SelectedItem) Then BRet = False
        If IsNothing(CboJm.SelectedItem) Then BRet = False
        ' Returns at once because the rate lookup below needs a selected VAT rate.
        If IsNothing(CboStawkaVat.SelectedItem) Then Return New CRet(False)
        If IsNothing(CboVatOd.SelectedItem) Then BRet = False
        ' Returns at once because the next lines cast the selected exemption.
        If IsNothing(CboZwolnienie.SelectedItem) Then Return New CRet(False)
        If CType(CboZwolnienie.SelectedItem, CListItem).Id <> CTowar.EZwolnienie.Brak And Trim(TxtZwolnieniePrzepis.Text) = "" Then Return New CRet(False)
        Dim ObjStawkaVat As CStawkaVat = ObjApp.StawkiVat.ItemById(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        ' A rate whose KSeF symbol is "zw" requires an exemption reason other than Brak.
        If ObjStawkaVat.SymbolKsef = "zw" And CType(CboZwolnienie.SelectedItem, CListItem).Id = CTowar.EZwolnienie.Brak Then Return New CRet(False)
        Return New CRet(BRet)
    End Function

    Private Sub CboVatOd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboVatOd.SelectedIndexChanged
        Dim Tmp As CTowar = Item
        ' The new basis is written into the item at once, so the price boxes are reformatted from
        ' it and PVKlawisze sees the change.
        Tmp.VatOd = CType(CType(CboVatOd.SelectedItem, CListItem).Id, torlerel.CApp.eVatOd)
        TxtCenaNetto.Text = Format(Tmp.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(Tmp.CenaBrutto, "### ### ##0.00")
        PVKlawisze()
    End Sub

    Private Sub ChkObslugaMagazynu_CheckedChanged(sender As Object, e As EventArgs) Handles ChkObslugaMagazynu.CheckedChanged
        ' Re-evaluates the stock-minimum and weight fields, which depend on this checkbox.
        PVKlawisze()
    End Sub
End Class
