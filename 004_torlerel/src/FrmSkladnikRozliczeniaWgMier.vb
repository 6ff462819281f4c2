''' <summary>
''' Edits one CSkladnikRozliczenia, taken from the inherited Item, through a dialog. PVFillForm
''' copies the item's fields into the controls, and PVFillObject writes the control values back.
''' PVKlawisze sets which controls are enabled and enables BtOk and BtSave only when PVValidateForm
''' passes; every handler wired in this class just calls it, so the dialog refreshes after each
''' choice. PVButtonClick opens a sub-dialog that edits the same item's heating-energy data, and it
''' also derives a net price from the cost value and the quantities in the parent settlement's
''' documents. PVOnChkBoxChanged keeps three checkboxes in a chain by clearing dependent boxes when
''' their parent is unchecked.
''' </summary>
Public NotInheritable Class frmSkladnikRozliczeniaWgMier

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSkladnikRozliczenia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three shared handlers attached here all call PVKlawisze. ChkZaliczki is wired
        ' separately through Handles, while ChkNiedoboryBezMiernikow and ChkObInfEnCieplna get no
        ' handler in this class.
        AddHandler CboJm.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboStawkaVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboJmBezMiernikow.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler RbIloscBezMiernikowSr.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbIloscBezMiernikowWskaz.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler ChkRozliczRoznice.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler CboKluczRoznic.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler ChkRozliczBezMiernikow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler RbOkrZalOkrRozliczenia.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbOkrZalOkrLokalu.CheckedChanged, AddressOf Rb_CheckedChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim objSkladnikRozliczeniaWgMier As CSkladnikRozliczenia
        objSkladnikRozliczeniaWgMier = Item
        Text = objSkladnikRozliczeniaWgMier.FriendName
        TxtNazwaSkladnika.Text = objSkladnikRozliczeniaWgMier.Skladnik.Nazwa

        ' .Date drops the time part, so the pickers show whole days only.
        DtDataOd.Value = objSkladnikRozliczeniaWgMier.DataOd.Date
        DtDataDo.Value = objSkladnikRozliczeniaWgMier.DataDo.Date

        ChkZaliczki.Checked = objSkladnikRozliczeniaWgMier.Zaliczki = CApp.YesNo.Yes

        ' FillAnyCbo receives the item's current id wrapped in a CListItem, which it uses as the
        ' entry to select after loading all rows of the table.
        ObjApp.FillAnyCbo(CboJm, "SELECT Id, Nazwa FROM tbJm", New CListItem(objSkladnikRozliczeniaWgMier.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT Id, Nazwa FROM tbStawkiVat", New CListItem(objSkladnikRozliczeniaWgMier.StawkaVat.Id), Nothing)
        TxtCenaNetto.Text = Format(objSkladnikRozliczeniaWgMier.CenaNetto, "### ### ##0.00")
        ' The two radio buttons are exclusive: Yes selects the average mode, and any other value
        ' selects the entered-quantity mode.
        If (objSkladnikRozliczeniaWgMier.SrednieBezMiernikow = CApp.YesNo.Yes) Then
            RbIloscBezMiernikowSr.Checked = True
        Else
            RbIloscBezMiernikowWskaz.Checked = True
        End If
        TxtIloscBezMiernikow.Text = Format(objSkladnikRozliczeniaWgMier.IloscBezMiernikow, "### ### ##0.00")
        ' JmBezMiernikow may be Nothing, in which case the combo is filled without a preselected
        ' entry. Both branches limit the list to units whose Typ is one of four CJm.eJmTyp values,
        ' concatenated into the SQL as numbers.
        If Not IsNothing(objSkladnikRozliczeniaWgMier.JmBezMiernikow) Then
            ObjApp.FillAnyCbo(CboJmBezMiernikow, "SELECT Id, Nazwa FROM tbJm WHERE Typ = " & CJm.eJmTyp.Lokal & " OR Typ = " & CJm.eJmTyp.M2 & " OR Typ = " & CJm.eJmTyp.Osoba & " OR Typ = " & CJm.eJmTyp.Udzial, New CListItem(objSkladnikRozliczeniaWgMier.JmBezMiernikow.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboJmBezMiernikow, "SELECT Id, Nazwa FROM tbJm WHERE Typ = " & CJm.eJmTyp.Lokal & " OR Typ = " & CJm.eJmTyp.M2 & " OR Typ = " & CJm.eJmTyp.Osoba & " OR Typ = " & CJm.eJmTyp.Udzial, Nothing, Nothing)
        End If
        ChkRozliczRoznice.Checked = (objSkladnikRozliczeniaWgMier.RozliczRoznice = CApp.YesNo.Yes)
        TxtWrNettoKosztow.Text = Format(objSkladnikRozliczeniaWgMier.WrNettoKosztow, "### ### ##0.00")

        ' The item fills CboKluczRoznic itself, passing its current KluczRoznic as the value to
        ' show.
        objSkladnikRozliczeniaWgMier.FillCboKluczRoznic(CboKluczRoznic, objSkladnikRozliczeniaWgMier.KluczRoznic)
        ChkRozliczBezMiernikow.Checked = (objSkladnikRozliczeniaWgMier.RozliczBezMiernikow = CApp.YesNo.Yes)
        ChkNiedoboryBezMiernikow.Checked = (objSkladnikRozliczeniaWgMier.NiedoboryBezMiernikow = CApp.YesNo.Yes)

        TxtRozniceUjemne.Text = objSkladnikRozliczeniaWgMier.NazwaRoznicUjemnych
        TxtRozniceDod.Text = objSkladnikRozliczeniaWgMier.NazwaRoznicDodatnich

        If ChkZaliczki.Checked Then objSkladnikRozliczeniaWgMier.Zaliczki = CApp.YesNo.Yes Else objSkladnikRozliczeniaWgMier.Zaliczki = CApp.YesNo.No
        ' Values other than these two cases leave both radio buttons as they already were.
        Select Case objSkladnikRozliczeniaWgMier.OkresZaliczki
            Case CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia
                RbOkrZalOkrRozliczenia.Checked = True
            Case CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu
                RbOkrZalOkrLokalu.Checked = True
        End Select

        ChkObInfEnCieplna.Checked = (objSkladnikRozliczeniaWgMier.ObInfEnCieplna = CApp.YesNo.Yes)
    End Sub

    ''' <summary>
    ''' The CType casts on SelectedItem assume every combo has a selection. PVValidateForm requires
    ''' that for CboJm, CboStawkaVat and CboJmBezMiernikow before OK or Save is enabled.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim objSkladnikRozliczeniaWgMier As CSkladnikRozliczenia
        objSkladnikRozliczeniaWgMier = Item
        objSkladnikRozliczeniaWgMier.Zaliczki = IIf(ChkZaliczki.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        objSkladnikRozliczeniaWgMier.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        objSkladnikRozliczeniaWgMier.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        objSkladnikRozliczeniaWgMier.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        objSkladnikRozliczeniaWgMier.SrednieBezMiernikow = IIf(RbIloscBezMiernikowSr.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        ' In average mode the stored quantity is forced to 0 whatever the textbox holds. Otherwise
        ' the text is parsed with 4 as PVToDecimal's second argument, against 2 for the money
        ' fields.
        If objSkladnikRozliczeniaWgMier.SrednieBezMiernikow = CApp.YesNo.Yes Then
            objSkladnikRozliczeniaWgMier.IloscBezMiernikow = 0.0
        Else
            objSkladnikRozliczeniaWgMier.IloscBezMiernikow = PVToDecimal(TxtIloscBezMiernikow.Text, 4)
        End If
        ' The unit is taken from the combo even in average mode, when the combo is disabled but
        ' still holds a selection.
        objSkladnikRozliczeniaWgMier.JmBezMiernikow = New CJm(CType(CboJmBezMiernikow.SelectedItem, CListItem).Id)

        objSkladnikRozliczeniaWgMier.RozliczRoznice = IIf(ChkRozliczRoznice.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        ' When differences are not settled, the cost value is stored as 0, so a typed value is
        ' discarded.
        If objSkladnikRozliczeniaWgMier.RozliczRoznice = CApp.YesNo.Yes Then
            objSkladnikRozliczeniaWgMier.WrNettoKosztow = PVToDecimal(TxtWrNettoKosztow.Text, 2)
        Else
            objSkladnikRozliczeniaWgMier.WrNettoKosztow = 0
        End If
        ' Without a selection, the item keeps its previous KluczRoznic instead of being cleared.
        If Not IsNothing(CboKluczRoznic.SelectedItem) Then objSkladnikRozliczeniaWgMier.KluczRoznic = CType(CboKluczRoznic.SelectedItem, CListItem).Id
        objSkladnikRozliczeniaWgMier.RozliczBezMiernikow = IIf(ChkRozliczBezMiernikow.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        objSkladnikRozliczeniaWgMier.NiedoboryBezMiernikow = IIf(ChkNiedoboryBezMiernikow.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

        objSkladnikRozliczeniaWgMier.NazwaRoznicUjemnych = TxtRozniceUjemne.Text
        objSkladnikRozliczeniaWgMier.NazwaRoznicDodatnich = TxtRozniceDod.Text

        ' Any state other than the first radio being checked, including neither being checked, is
        ' stored as OkresLokalu.
        objSkladnikRozliczeniaWgMier.OkresZaliczki = IIf(RbOkrZalOkrRozliczenia.Checked, CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia, CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu)

        If ChkObInfEnCieplna.Checked Then objSkladnikRozliczeniaWgMier.ObInfEnCieplna = CApp.YesNo.Yes Else objSkladnikRozliczeniaWgMier.ObInfEnCieplna = CApp.YesNo.No
    End Sub

    ''' <summary>
    ''' Validation runs first, and its result only drives BtOk and BtSave at the end. The rest of
    ''' the method derives each control's Enabled state from the current checkbox and radio values.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim objSkladnikRozliczeniaWgMier As CSkladnikRozliczenia
        objSkladnikRozliczeniaWgMier = Item
        Dim L_BResult As Boolean = PVValidateForm().BResult

        ' The date range is shown but can never be edited in this dialog.
        DtDataOd.Enabled = False
        DtDataDo.Enabled = False
        If Not IsNothing(objSkladnikRozliczeniaWgMier.Rozliczenie) Then
        End If

        ' And and AndAlso share precedence and are evaluated left to right, so PVToDecimal only
        ' runs once the box is checked and the text is numeric. A cost of 0 keeps the price button
        ' disabled.
        BtWyliczCene.Enabled = (ChkRozliczRoznice.Checked And IsNumeric(TxtWrNettoKosztow.Text) AndAlso PVToDecimal(TxtWrNettoKosztow.Text, 2) <> 0)

        ' A quantity and its unit are only typed in the entered-quantity mode.
        TxtIloscBezMiernikow.Enabled = RbIloscBezMiernikowWskaz.Checked
        CboJmBezMiernikow.Enabled = RbIloscBezMiernikowWskaz.Checked

        TxtWrNettoKosztow.Enabled = ChkRozliczRoznice.Checked
        CboKluczRoznic.Enabled = ChkRozliczRoznice.Checked
        TxtRozniceUjemne.Enabled = ChkRozliczRoznice.Checked
        TxtRozniceDod.Enabled = ChkRozliczRoznice.Checked

        ' The advance-period choice needs ChkZaliczki to be both checked and enabled.
        RbOkrZalOkrRozliczenia.Enabled = (ChkZaliczki.Checked And ChkZaliczki.Enabled)
        RbOkrZalOkrLokalu.Enabled = (ChkZaliczki.Checked And ChkZaliczki.Enabled)

        ' Together with the next rule this forms a chain: RozliczRoznice enables
        ' RozliczBezMiernikow, which enables NiedoboryBezMiernikow. PVOnChkBoxChanged clears them
        ' in the same order.
        ChkRozliczBezMiernikow.Enabled = ChkRozliczRoznice.Checked

        ChkNiedoboryBezMiernikow.Enabled = ChkRozliczBezMiernikow.Checked

        BtObInfEnCieplna.Enabled = (ChkObInfEnCieplna.Checked)

        BtOk.Enabled = L_BResult
        BtSave.Enabled = L_BResult
    End Sub

    ''' <summary>
    ''' Each failed check only sets the flag to False, so the result is a single pass or fail with
    ''' no message. For example, a price of "abc" fails. The quantity and its unit are required even
    ''' in average mode.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim L_BResult As Boolean
        L_BResult = True

        If IsNothing(CboJm.SelectedItem) Then L_BResult = False
        If IsNothing(CboStawkaVat.SelectedItem) Then L_BResult = False

        If Not IsNumeric(TxtCenaNetto.Text) Then L_BResult = False
        If Not IsNumeric(TxtIloscBezMiernikow.Text) Then L_BResult = False
        If IsNothing(CboJmBezMiernikow.SelectedItem) Then L_BResult = False

        ' Cost value and key are only checked when differences are settled.
        If ChkRozliczRoznice.Checked Then
            If Not IsNumeric(TxtWrNettoKosztow.Text) Then L_BResult = False
            If IsNothing(CboKluczRoznic.SelectedItem) Then L_BResult = False
        End If

        Return New CRet(L_BResult)
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim objSkladnikRozliczeniaWgMier As CSkladnikRozliczenia
        objSkladnikRozliczeniaWgMier = Item
        Dim mObjFrmSkladnikRozliczeniaObInfEnCieplna As FrmSkladnikRozliczeniaObInfEnCieplna
        Select Case lStrTag
            ' The sub-dialog works on the same Item and may change ObInfEnCieplnaWrKoszt. After it
            ' closes, the user is offered that value only if differences are settled and the typed
            ' numeric cost differs from it.
            Case "OB_INF_EN_CIEPLNA"
                mObjFrmSkladnikRozliczeniaObInfEnCieplna = New FrmSkladnikRozliczeniaObInfEnCieplna
                mObjFrmSkladnikRozliczeniaObInfEnCieplna.PVSetItem(Item)
                mObjFrmSkladnikRozliczeniaObInfEnCieplna.ShowDialog(Me)
                mObjFrmSkladnikRozliczeniaObInfEnCieplna.Dispose()
                If ChkRozliczRoznice.Checked And IsNumeric(TxtWrNettoKosztow.Text) AndAlso PVToDecimal(TxtWrNettoKosztow.Text, 2) <> objSkladnikRozliczeniaWgMier.ObInfEnCieplnaWrKoszt Then
                    If MsgBox("Zaktualizować wartość kosztów?", vbQuestion + vbYesNo, "Aktualizacja wartości kosztów") = vbYes Then
                        TxtWrNettoKosztow.Text = Format(objSkladnikRozliczeniaWgMier.ObInfEnCieplnaWrKoszt, "### ### ##0.00")
                    End If
                End If
            Case "WYLICZ_CENE"
                ' Parent is cast to CRozliczenie. With no documents, a message is shown and the
                ' price stays unchanged.
                If CType(objSkladnikRozliczeniaWgMier.Parent, CRozliczenie).Dokumenty.Count > 0 Then
                    Dim L_ColPozDokRoz As CPozycjaDokumentuRozliczenia
                    Dim L_DecSumaIlPopRokPoprzNaInterwale As Decimal = 0.0
                    ' Quantities of this component are summed over all documents, and documents
                    ' without a matching position are skipped. For example, quantities 120 and 80
                    ' give 200, and a cost of 5000 then yields a price of 25.00.
                    For Each LObjDok As CDokumentRozliczenia In CType(objSkladnikRozliczeniaWgMier.Parent, CRozliczenie).Dokumenty
                        L_ColPozDokRoz = LObjDok.Pozycje.ItemBySkladnik(objSkladnikRozliczeniaWgMier.Skladnik)
                        If Not IsNothing(L_ColPozDokRoz) Then L_DecSumaIlPopRokPoprzNaInterwale += L_ColPozDokRoz.Ilosc
                    Next
                    ' A zero sum or non-numeric cost leaves the price untouched without any
                    ' message, which also avoids dividing by zero.
                    If L_DecSumaIlPopRokPoprzNaInterwale <> 0.0 And IsNumeric(TxtWrNettoKosztow.Text) Then
                        'cena=wartosc/suma_ilosci
                        TxtCenaNetto.Text = Format(PVToDecimal(TxtWrNettoKosztow.Text, 2) / L_DecSumaIlPopRokPoprzNaInterwale, "### ### ##0.00")
                    End If
                Else
                    MsgBox("Nie wprowadzono odczytów.", vbOKOnly, "Obliczanie ceny")
                End If
            Case Else
                ' Any other tag, such as the standard buttons, goes to the base class.
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    ''' <summary>
    ''' Unchecking ChkRozliczRoznice clears both dependent boxes, and unchecking
    ''' ChkRozliczBezMiernikow clears ChkNiedoboryBezMiernikow. Checking a box never sets the
    ''' others, and every other sender is left to the base class.
    ''' </summary>
    Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is ChkRozliczRoznice Then
            If Not ChkRozliczRoznice.Checked Then
                ChkRozliczBezMiernikow.Checked = False
                ChkNiedoboryBezMiernikow.Checked = False
            End If
        ElseIf sender Is ChkRozliczBezMiernikow Then
            If Not ChkRozliczBezMiernikow.Checked Then ChkNiedoboryBezMiernikow.Checked = False
        Else
            MyBase.PVOnChkBoxChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for every combo and radio button registered in Load.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub Rb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub ChkZaliczki_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZaliczki.CheckedChanged
        PVKlawisze()
    End Sub

End Class
