''' <summary>
''' Lets the user edit the CSkladnik held in Item. PVFillForm copies the item's fields into the
''' controls and PVFillObject copies them back. PVValidateForm checks the inputs, and PVKlawisze
''' uses its result to enable OK and Save. It also enables only the fields that apply to the current
''' VAT basis and exemption. Changing the VAT basis writes it straight to the item, reloads both
''' prices from the item and re-runs PVKlawisze.
''' </summary>
Public NotInheritable Class frmSkladnik
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Read from the item in PVFillForm and used by PVKlawisze to decide whether the name box can
    ''' be edited.
    ''' </summary>
    Private AllowEditName As Boolean


    Protected Overloads Overrides Sub PVFillForm()

        Dim TmpSkladnik As CSkladnik

        TmpSkladnik = Item
        AllowEditName = TmpSkladnik.AllowEditName
        Text = TmpSkladnik.FriendName
        TxtNazwa.Text = TmpSkladnik.Nazwa
        TxtSort.Text = TmpSkladnik.Sort
        TxtOpis.Text = TmpSkladnik.Opis
        TxtPkwiu.Text = TmpSkladnik.Pkwiu
        mdlMain.ObjApp.FillCboVatOd(CboVatOd, TmpSkladnik.VatOd)
        ' Quantity is shown with four decimals and prices with two, the same precision PVToDecimal
        ' uses when PVFillObject reads them back.
        TxtIlosc.Text = Format(TmpSkladnik.Ilosc, "### ##0.0000")
        TxtCenaNetto.Text = Format(TmpSkladnik.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(TmpSkladnik.CenaBrutto, "### ### ##0.00")
        TxtOpisDod.Text = TmpSkladnik.OpisDod
        TxtNrKonta4XXEksport.Text = TmpSkladnik.NrKonta4XXEksport
        TxtNrKontaVatEksport.Text = TmpSkladnik.NrKontaVatEksport
        ' Each lookup combo is filled from its table query and is given the item's current Id
        ' wrapped in a CListItem.
        mdlMain.ObjApp.FillAnyCbo(CboZestaw, "SELECT * FROM tbZestawySkladnikow ORDER By Sort", New CListItem(TmpSkladnik.ZestawSkladnikow.Id), Nothing)
        mdlMain.ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(TmpSkladnik.Jm.Id), Nothing)

        mdlMain.ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(TmpSkladnik.StawkaVat.Id), Nothing)


        CboJPK_GTU.Text = TmpSkladnik.jpk_GTU
        ChkObInfEnCieplna.Checked = TmpSkladnik.ObInfEnCieplna
        TmpSkladnik.FillCboZwolnienie(CboZwolnienie, TmpSkladnik.Zwolnienie)
        TxtZwolnieniePrzepis.Text = TmpSkladnik.ZwolnieniePrzepis

    End Sub

    Protected Overloads Overrides Sub PVFillObject()
        Dim TmpSkladnik As CSkladnik

        TmpSkladnik = Item
        TmpSkladnik.Nazwa = TxtNazwa.Text
        TmpSkladnik.Sort = TxtSort.Text
        TmpSkladnik.Opis = TxtOpis.Text
        TmpSkladnik.Pkwiu = TxtPkwiu.Text

        ' Only the Id of the selected entry is used to build each new object. SelectedItem must
        ' not be Nothing here, which PVValidateForm checks for these three combos.
        TmpSkladnik.ZestawSkladnikow = New CZestawSkladnikow(CType(CboZestaw.SelectedItem, CListItem).Id)
        TmpSkladnik.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        TmpSkladnik.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        TmpSkladnik.VatOd = CType(CType(CboVatOd.SelectedItem, CListItem).Id, CApp.eVatOd)

        TmpSkladnik.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
        TmpSkladnik.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        TmpSkladnik.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
        TmpSkladnik.OpisDod = TxtOpisDod.Text
        TmpSkladnik.NrKonta4XXEksport = Trim(TxtNrKonta4XXEksport.Text)
        TmpSkladnik.NrKontaVatEksport = Trim(TxtNrKontaVatEksport.Text)
        'Jpk_V7
        TmpSkladnik.JPK_GTU = Trim(CboJPK_GTU.Text)

        ' The checkbox state is stored as CApp.YesNo rather than as a Boolean.
        If ChkObInfEnCieplna.Checked = True Then
            TmpSkladnik.ObInfEnCieplna = CApp.YesNo.Yes
        Else
            TmpSkladnik.ObInfEnCieplna = CApp.YesNo.No
        End If

        'Rozbudowa Menadża o pole Zwolnienie VAT

        TmpSkladnik.Zwolnienie = CType(CType(CboZwolnienie.SelectedItem, CListItem).Id, CSkladnik.EZwolnienie)
        TmpSkladnik.ZwolnieniePrzepis = Trim(TxtZwolnieniePrzepis.Text)

    End Sub

    Protected Overloads Overrides Sub PVKlawisze()
        Dim TmpSkladnik As CSkladnik
        Dim KlawiszeOn As Boolean

        TmpSkladnik = Item

        TxtNazwa.Enabled = AllowEditName

        ' When VatOd is Netto only the net price can be edited, and when it is Brutto only the
        ' gross price can be edited.
        TxtCenaNetto.Enabled = (TmpSkladnik.VatOd = CApp.eVatOd.Netto)
        TxtCenaBrutto.Enabled = (TmpSkladnik.VatOd = CApp.eVatOd.Brutto)


        'Rozbudowa Menadża o pole Zwolnienie VAT

        If Not IsNothing(CboZwolnienie.SelectedItem) Then

            ' The legal-basis box is enabled only for a non-zero exemption Id.
            TxtZwolnieniePrzepis.Enabled = (CType(CboZwolnienie.SelectedItem, CListItem).Id <> 0)

        End If

        ' OK and Save stay disabled until every check in PVValidateForm passes.
        KlawiszeOn = PVValidateForm.BResult

        BtOk.Enabled = KlawiszeOn
        BtSave.Enabled = KlawiszeOn
    End Sub

    Protected Overloads Overrides Function PVValidateForm() As CRet

        Dim TmpResult As Boolean

        TmpResult = True

        If Trim(TxtNazwa.Text) = "" Then TmpResult = False
        ' Sort must be numeric and fit within the Integer range, so "3000000000" fails.
        If IsNumeric(TxtSort.Text) = False OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then TmpResult = False
        If PVIsDecimal(TxtIlosc.Text) = False Then TmpResult = False
        If PVIsDecimal(TxtCenaNetto.Text) = False Then TmpResult = False
        If PVIsDecimal(TxtCenaBrutto.Text) = False Then TmpResult = False
        ' An account number may be left empty, but if one is entered it needs at least five
        ' characters, so "1234" is rejected.
        If TxtNrKonta4XXEksport.Text <> "" And Len(TxtNrKonta4XXEksport.Text) < 5 Then TmpResult = False
        If TxtNrKontaVatEksport.Text <> "" And Len(TxtNrKontaVatEksport.Text) < 5 Then TmpResult = False

        If IsNothing(CboZestaw.SelectedItem) Then TmpResult = False
        If IsNothing(CboJm.SelectedItem) Then TmpResult = False
        If IsNothing(CboStawkaVat.SelectedItem) Then TmpResult = False

        ' A missing exemption, or a non-zero exemption with an empty legal basis, fails at once
        ' whatever the earlier checks found.
        If IsNothing(CboZwolnienie.SelectedItem) Then
            Return New CRet(False)
        End If

        If CType(CboZwolnienie.SelectedItem, CListItem).Id <> 0 And Trim(TxtZwolnieniePrzepis.Text) = "" Then
            Return New CRet(False)
        End If


        Return New CRet(TmpResult)


    End Function

    Private Sub CboVatOd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboVatOd.SelectedIndexChanged
        Dim TmpSkladnik As CSkladnik

        TmpSkladnik = Item
        ' VatOd is written to the item immediately. The price boxes are then refilled from the
        ' item, so any unsaved price edits are replaced.
        TmpSkladnik.VatOd = CType(CType(CboVatOd.SelectedItem, CListItem).Id, CApp.eVatOd)
        TxtCenaNetto.Text = Format(TmpSkladnik.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(TmpSkladnik.CenaBrutto, "### ### ##0.00")
        PVKlawisze()

    End Sub

End Class
