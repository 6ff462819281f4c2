' Edits one settlement component's added position. PVFillForm copies the item and its parent
' settlement into the controls, and PVFillObject writes the controls back to the item. PVKlawisze
' switches controls on or off and enables OK and Save only when PVValidateForm passes. The combo,
' radio button and advance checkbox handlers all call PVKlawisze again. The mvar fields hold what
' the form shares: the VAT rate, a quantity-price-value object and whether the parent settlement
' has documents.
Option Explicit On

Public NotInheritable Class frmSkladnikRozliczeniaDodPoz
    Inherits torlerel.frmBaseItem
    'Odpowiada za dodanie pozycji do rozliczenia na dany składnik powiąznay z rozliczeniem

    Private mvarICW As CIloscCenaWartosc
    Private mvarStawkaVat As CStawkaVat = New CStawkaVat() 'stawka vat dla calego rozliczenia wszystkich pozycji
    ''' <summary>
    ''' Set from the parent settlement's SaDokumenty() in PVFillForm. When it is True, PVKlawisze
    ''' locks the own-date checkbox and both date pickers.
    ''' </summary>
    Private mvarSaDokumenty As Boolean = False

#Region "Kontrolki systemowe"
    ' ReSharper disable MemberCanBePrivate.Global

#End Region

    ''' <summary>
    ''' Both combos and all six radio buttons feed PVKlawisze, so enabling and validation follow
    ''' each change. ChkZaliczki is wired through its Handles clause instead.
    ''' </summary>
    Private Sub frmPozycjaDokumentuRozliczenia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CboJm.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboStawkaVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged

        'ilość
        AddHandler RbIloscWskazana.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbIloscJm.CheckedChanged, AddressOf Rb_CheckedChanged

        'cena
        AddHandler RbCenaWskazana.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbCenaTypMiernika.CheckedChanged, AddressOf Rb_CheckedChanged

        'zaliczki
        AddHandler RbOkrZalOkrRozliczenia.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbOkrZalOkrLokalu.CheckedChanged, AddressOf Rb_CheckedChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)

        ' The rate is rebuilt from the item's rate id.
        mvarStawkaVat = New CStawkaVat(objItem.StawkaVat.Id)
        mvarICW = New CIloscCenaWartosc(objItem.IloscPozDod, objItem.CenaNetto, mvarStawkaVat, CApp.eVatOd.Netto)

        ' The item's Parent must be a CRozliczenie, or every cast to that type in this form fails.
        mvarSaDokumenty = CType(objItem.Parent, CRozliczenie).SaDokumenty()

        Me.Text = objItem.FriendName()

        'data od do
        Me.ChkInnaDataOdDo.Checked = objItem.InnaDataOdDo = CApp.YesNo.Yes
        ' The pickers are limited to the parent settlement's period, so the item's own dates must
        ' lie inside it. A DateTimePicker throws ArgumentOutOfRangeException when Value is set
        ' outside MinDate and MaxDate.
        Me.DtDataOd.MinDate = CType(objItem.Parent, CRozliczenie).DataOd
        Me.DtDataOd.MaxDate = CType(objItem.Parent, CRozliczenie).DataDo
        Me.DtDataOd.Value = objItem.DataOd.Date

        Me.DtDataDo.MinDate = CType(objItem.Parent, CRozliczenie).DataOd
        Me.DtDataDo.MaxDate = CType(objItem.Parent, CRozliczenie).DataDo

        ' The end date is checked against the start date in PVValidateForm.
        Me.DtDataDo.Value = objItem.DataDo.Date

        'jednostka miary
        Me.TxtNazwaSkladnika.Text = objItem.Skladnik.Nazwa
        ' Each combo is filled with Id and Nazwa rows. PVFillObject later reads the selected
        ' entry's Id as a CListItem.
        MdlMain.ObjApp.FillAnyCbo(CboJm, "SELECT Id, Nazwa FROM tbJm", New CListItem(objItem.Jm.Id), Nothing)
        MdlMain.ObjApp.FillAnyCbo(CboStawkaVat, "SELECT Id, Nazwa FROM tbStawkiVat", New CListItem(objItem.StawkaVat.Id), Nothing)


        'ilość
        RbIloscWskazana.Checked = objItem.DodPozTypIlosc = CSkladnikRozliczenia.EDodPozTypIlosc.Wskazana
        RbIloscJm.Checked = objItem.DodPozTypIlosc = CSkladnikRozliczenia.EDodPozTypIlosc.WyliczZJm
        ' In computed-quantity mode the box shows zero. This text is what PVFillObject parses back
        ' into IloscPozDod.
        If objItem.DodPozTypIlosc = CSkladnikRozliczenia.EDodPozTypIlosc.Wskazana Then
            Me.TxtIlosc.Text = Format(objItem.IloscPozDod, "### ##0.0000")
        Else
            Me.TxtIlosc.Text = Format(0, "### ##0.0000")
        End If


        'cena
        RbCenaWskazana.Checked = objItem.DodPozTypCena = CSkladnikRozliczenia.EDodPozTypCena.Wskazana
        RbCenaTypMiernika.Checked = objItem.DodPozTypCena = CSkladnikRozliczenia.EDodPozTypCena.TypMiernika
        ' Same pattern as the quantity: a stored price is shown only when the price is typed.
        If objItem.DodPozTypCena = CSkladnikRozliczenia.EDodPozTypCena.Wskazana Then
            Me.TxtCena.Text = Format(objItem.CenaNetto, "### ### ##0.00")
        Else
            Me.TxtCena.Text = Format(0, "### ### ##0.00")
        End If

        'zaliczki
        ChkZaliczki.Checked = objItem.Zaliczki = CApp.YesNo.Yes
        RbOkrZalOkrRozliczenia.Checked = objItem.OkresZaliczki = CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia
        RbOkrZalOkrLokalu.Checked = objItem.OkresZaliczki = CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu

    End Sub

    ''' <summary>
    ''' With the own-date box cleared, the item's dates are reset to the parent settlement's full
    ''' period.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)

        'data od do
        If Me.ChkInnaDataOdDo.Checked Then
            objItem.InnaDataOdDo = CType(CApp.YesNo.Yes, CApp.YesNo)
            objItem.DataOd = Me.DtDataOd.Value.Date
            objItem.DataDo = Me.DtDataDo.Value.Date
        Else
            objItem.InnaDataOdDo = CApp.YesNo.No
            objItem.DataOd = CType(objItem.Parent, CRozliczenie).DataOd
            objItem.DataDo = CType(objItem.Parent, CRozliczenie).DataDo
        End If
        objItem.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        objItem.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)

        ' If neither radio button is checked, for example when the stored mode matched neither
        ' one, DodPozTypIlosc keeps its old value.
        If RbIloscWskazana.Checked Then objItem.DodPozTypIlosc = CType(CSkladnikRozliczenia.EDodPozTypIlosc.Wskazana, CSkladnikRozliczenia.EDodPozTypIlosc)
        If RbIloscJm.Checked Then objItem.DodPozTypIlosc = CType(CSkladnikRozliczenia.EDodPozTypIlosc.WyliczZJm, CSkladnikRozliczenia.EDodPozTypIlosc)
        ' Quantity is stored at 4 decimal places and price at 2, matching the two display formats.
        objItem.IloscPozDod = PVToDecimal(Me.TxtIlosc.Text, 4)

        If RbCenaWskazana.Checked Then objItem.DodPozTypCena = CType(CSkladnikRozliczenia.EDodPozTypCena.Wskazana, CSkladnikRozliczenia.EDodPozTypCena)
        If RbCenaTypMiernika.Checked Then objItem.DodPozTypCena = CType(CSkladnikRozliczenia.EDodPozTypCena.TypMiernika, CSkladnikRozliczenia.EDodPozTypCena)
        objItem.CenaNetto = PVToDecimal(Me.TxtCena.Text, 2)

        If ChkZaliczki.Checked Then
            objItem.Zaliczki = CType(CApp.YesNo.Yes, CApp.YesNo)
        Else
            objItem.Zaliczki = CApp.YesNo.No
        End If

        ' The advance period is written even when ChkZaliczki is cleared; only Zaliczki records
        ' that advances are off.
        If RbOkrZalOkrRozliczenia.Checked Then objItem.OkresZaliczki = CType(CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia, CSkladnikRozliczenia.EOkresZaliczki)
        If RbOkrZalOkrLokalu.Checked Then objItem.OkresZaliczki = CType(CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu, CSkladnikRozliczenia.EOkresZaliczki)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)


        'data od do
        ChkInnaDataOdDo.Enabled = Not mvarSaDokumenty
        ' Dates are editable only when the own-date box is checked and the parent settlement has
        ' no documents.
        DtDataOd.Enabled = ChkInnaDataOdDo.Checked And Not mvarSaDokumenty
        DtDataDo.Enabled = ChkInnaDataOdDo.Checked And Not mvarSaDokumenty

        '----------
        TxtIlosc.Enabled = RbIloscWskazana.Checked
        TxtCena.Enabled = RbCenaWskazana.Checked

        'zaliczki
        RbOkrZalOkrRozliczenia.Enabled = ChkZaliczki.Checked
        RbOkrZalOkrLokalu.Enabled = ChkZaliczki.Checked

        Dim ret As Boolean
        ' Running validation here means every control change immediately enables or disables both
        ' OK and Save.
        ret = PVValidateForm.BResult
        BtOk.Enabled = ret
        BtSave.Enabled = ret
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ret As Boolean = True ' blnComplete

        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)

        ' A combo with no selection fails validation, which keeps OK and Save disabled.
        If IsNothing(CboJm.SelectedItem) Then ret = False
        If IsNothing(CboStawkaVat.SelectedItem) Then ret = False
        If ChkInnaDataOdDo.Checked AndAlso DtDataDo.Value.Date < DtDataOd.Value.Date Then ret = False

        ' OrElse means PVToDecimal only runs on text that PVIsDecimal accepted. A typed quantity
        ' must not be zero, and it is checked at 4 places, as it is saved.
        If RbIloscWskazana.Checked And (Not PVIsDecimal(Me.TxtIlosc.Text) OrElse PVToDecimal(Me.TxtIlosc.Text, 4) = 0) Then
            ret = False
        End If

        ' Price follows the same rule as quantity: a typed price must be a decimal and must not be
        ' zero at 2 places.
        If RbCenaWskazana.Checked And (Not PVIsDecimal(Me.TxtCena.Text) OrElse PVToDecimal(Me.TxtCena.Text, 2) = 0) Then
            ret = False
        End If

        Return New CRet(ret)
    End Function


    Private Sub Cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)
        ' Runs for either combo but reads only the VAT combo. The quantity and price come from the
        ' item's stored values, not from the text boxes.
        mvarStawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        mvarICW = New CIloscCenaWartosc(objItem.IloscPozDod, objItem.CenaNetto, mvarStawkaVat, CApp.eVatOd.Netto)
        PVKlawisze()
    End Sub


    ''' <summary>
    ''' Radio buttons change only enabling and validation, so PVKlawisze is all that is needed.
    ''' </summary>
    Private Sub Rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PVKlawisze()
    End Sub


    ''' <summary>
    ''' Toggling advances enables or disables the two advance-period radio buttons.
    ''' </summary>
    Private Sub ChkZaliczki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkZaliczki.CheckedChanged
        PVKlawisze()
    End Sub

End Class
