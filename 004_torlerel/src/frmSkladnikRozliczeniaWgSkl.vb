''' <summary>
''' Edits the CSkladnikRozliczenia held in Item through the base form's hooks. PVFillForm copies the
''' object's fields and its parent CRozliczenie's date range into the controls, and PVFillObject
''' writes the controls back to the object. PVKlawisze recomputes which controls are enabled, and it
''' calls PVValidateForm so the OK and Save buttons follow validation. Checkbox, combo and radio
''' handlers all end in PVKlawisze. mvarSaDokumenty, taken from the parent during filling, locks the
''' custom date range. The BTOBINFENCIEPLNA button opens a child dialog on the same item and may
''' copy its cost into the cost box.
''' </summary>
Public NotInheritable Class frmSkladnikRozliczeniaWgSkl

    ''' <summary>
    ''' Set from the parent's SaDokumenty in PVFillForm. While True, PVKlawisze disables the
    ''' custom-range checkbox and both date pickers.
    ''' </summary>
    Private mvarSaDokumenty As Boolean = False

    Private Sub frmSkladnikRozliczenia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each change in these combos and radios reruns PVKlawisze, so OK and Save are re-enabled
        ' or disabled at once.
        AddHandler CboJm.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboStawkaVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged

        AddHandler RbOkrZalOkrRozliczenia.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler RbOkrZalOkrLokalu.CheckedChanged, AddressOf Rb_CheckedChanged

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim objSkladnikRozliczenia As CSkladnikRozliczenia = Item

        '---
        Text = objSkladnikRozliczenia.FriendName

        '---
        mvarSaDokumenty = CType(objSkladnikRozliczenia.Parent, CRozliczenie).SaDokumenty

        '---
        TxtNazwaSkladnika.Text = objSkladnikRozliczenia.Skladnik.Nazwa

        '---
        ChkInnaDataOdDo.Checked = (objSkladnikRozliczenia.InnaDataOdDo = CApp.YesNo.Yes)

        '---
        DtDataOd.MinDate = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataOd
        ' Both pickers are bounded by the parent's period. A DateTimePicker throws if Value falls
        ' outside MinDate..MaxDate, so the item's DataOd must lie inside the parent period.
        DtDataOd.MaxDate = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataDo
        DtDataOd.Value = objSkladnikRozliczenia.DataOd.Date

        '---
        DtDataDo.MinDate = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataOd
        DtDataDo.MaxDate = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataDo

        ' An end date past the parent's end is clamped on the object itself and is not put into
        ' the picker, where it would be out of range.
        If objSkladnikRozliczenia.DataDo.Date > CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataDo Then
            objSkladnikRozliczenia.DataDo = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataDo.Date
        Else
            DtDataDo.Value = objSkladnikRozliczenia.DataDo.Date
        End If

        '---
        ChkZaliczki.Checked = (objSkladnikRozliczenia.Zaliczki = CApp.YesNo.Yes)

        '---
        ObjApp.FillAnyCbo(CboJm, "SELECT Id, Nazwa FROM tbJm",
                          New CListItem(objSkladnikRozliczenia.Jm.Id), Nothing)

        '---
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT Id, Nazwa FROM tbStawkiVat",
                          New CListItem(objSkladnikRozliczenia.StawkaVat.Id), Nothing)

        '---
        TxtWrNettoKosztow.Text = Format(objSkladnikRozliczenia.WrNettoKosztow, "### ### ##0.00")

        '---
        objSkladnikRozliczenia.FillCboKluczKosztow(CboKluczKosztow, objSkladnikRozliczenia.KluczKosztow)

        '---
        ChkLiczCene.Checked = (objSkladnikRozliczenia.LiczCene = CApp.YesNo.Yes)

        '---
        ChkStalaCena.Checked = (objSkladnikRozliczenia.StalaCena = CApp.YesNo.Yes)
        ' The fixed price is loaded only when the flag is set, using the same space-grouped
        ' two-decimal mask as the cost box.
        If ChkStalaCena.Checked Then TxtStalaCena.Text = Format(objSkladnikRozliczenia.CenaNetto, "### ### ##0.00")

        '---
        TxtNazwaPozycji.Text = objSkladnikRozliczenia.NazwaPozycji

        '---
        Select Case objSkladnikRozliczenia.OkresZaliczki
            ' If OkresZaliczki holds any other value, no radio is checked. PVFillObject would then
            ' store OkresLokalu, because it picks OkresRozliczenia only when that radio is
            ' checked.
            Case CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia
                RbOkrZalOkrRozliczenia.Checked = True
            Case CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu
                RbOkrZalOkrLokalu.Checked = True
        End Select

        '---
        ChkObInfEnCieplna.Checked = (objSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes)

    End Sub

    ''' <summary>
    ''' Reverses PVFillForm. It relies on PVValidateForm having passed, because it casts the combo
    ''' selections and converts the numeric texts without checking them.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim objSkladnikRozliczenia As CSkladnikRozliczenia = Item

        '---
        If ChkInnaDataOdDo.Checked Then
            objSkladnikRozliczenia.InnaDataOdDo = CApp.YesNo.Yes
            objSkladnikRozliczenia.DataOd = DtDataOd.Value.Date
            objSkladnikRozliczenia.DataDo = DtDataDo.Value.Date
        Else
            ' Without a custom range, the item's dates are reset to the parent's, whatever the
            ' pickers show.
            objSkladnikRozliczenia.InnaDataOdDo = CApp.YesNo.No
            objSkladnikRozliczenia.DataOd = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataOd
            objSkladnikRozliczenia.DataDo = CType(objSkladnikRozliczenia.Parent, CRozliczenie).DataDo
        End If

        '---
        objSkladnikRozliczenia.Zaliczki = CType(IIf(ChkZaliczki.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        '---
        objSkladnikRozliczenia.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        ' Each unit and VAT rate is rebuilt from the selected item's Id alone.
        objSkladnikRozliczenia.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)

        '---
        objSkladnikRozliczenia.WrNettoKosztow = PVToDecimal(TxtWrNettoKosztow.Text, 2)

        '---
        objSkladnikRozliczenia.KluczKosztow = CType(CType(CboKluczKosztow.SelectedItem, CListItem).Id,
                                                    CSkladnikRozliczenia.EKluczKosztow)

        '---
        objSkladnikRozliczenia.LiczCene = CType(IIf(ChkLiczCene.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        '---
        objSkladnikRozliczenia.NazwaPozycji = TxtNazwaPozycji.Text

        '---
        objSkladnikRozliczenia.StalaCena = CType(IIf(ChkStalaCena.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)

        '---
        If objSkladnikRozliczenia.StalaCena = CApp.YesNo.Yes Then objSkladnikRozliczenia.CenaNetto = PVToDecimal(TxtStalaCena.Text, 2)

        '---
        If ChkZaliczki.Checked Then
            objSkladnikRozliczenia.Zaliczki = CApp.YesNo.Yes
        Else
            objSkladnikRozliczenia.Zaliczki = CApp.YesNo.No
        End If

        '---
        objSkladnikRozliczenia.OkresZaliczki =
            CType(IIf(RbOkrZalOkrRozliczenia.Checked,
                      CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia,
                      CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu),
                  CSkladnikRozliczenia.EOkresZaliczki)

        '---
        If ChkObInfEnCieplna.Checked Then
            objSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes
        Else
            objSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.No
        End If

    End Sub

    ''' <summary>
    ''' Recomputes enabled states from the current control values. It runs after every relevant
    ''' checkbox, combo or radio change, so it must stay cheap and free of side effects on the
    ''' object.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim blnOK As Boolean

        '---
        ChkInnaDataOdDo.Enabled = Not mvarSaDokumenty

        ' The pickers are editable only when a custom range is chosen and the parent has no
        ' documents.
        DtDataOd.Enabled = ChkInnaDataOdDo.Checked And Not mvarSaDokumenty
        DtDataDo.Enabled = ChkInnaDataOdDo.Checked And Not mvarSaDokumenty

        '-- 2011-09-22
        RbOkrZalOkrRozliczenia.Enabled = ChkZaliczki.Checked And ChkZaliczki.Enabled
        ' The advance-period radios need the advance checkbox to be both checked and enabled.
        RbOkrZalOkrLokalu.Enabled = ChkZaliczki.Checked And ChkZaliczki.Enabled
        '--

        BtObInfEnCieplna.Enabled = ChkObInfEnCieplna.Checked

        ' OK and Save share one flag, so both stay disabled while any check fails.
        blnOK = CBool(PVValidateForm.BResult)

        BtOk.Enabled = blnOK
        BtSave.Enabled = blnOK

    End Sub

    ''' <summary>
    ''' Runs every check into one flag instead of stopping at the first failure. It shows no message
    ''' and only returns the result.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim blnValid As Boolean = True

        '---
        If ChkInnaDataOdDo.Checked And DtDataOd.Value > DtDataDo.Value Then
            ' The dates are compared only for a custom range. Equal start and end dates pass.
            blnValid = False
        End If

        '---
        If IsNothing(CboJm.SelectedItem) Then
            blnValid = False
        End If

        If IsNothing(CboStawkaVat.SelectedItem) Then
            blnValid = False
        End If

        '---
        If Not IsNumeric(TxtWrNettoKosztow.Text) Then
            ' The cost only has to be numeric, so zero is accepted here.
            blnValid = False
        End If

        If ChkStalaCena.Checked Then
            If Not IsNumeric(TxtStalaCena.Text) Then
                blnValid = False
            Else
                ' A fixed price must be numeric and nonzero. For example, the "0,00" that
                ' ChkLiczCene writes fails while fixed price is ticked.
                If PVToDecimal(TxtStalaCena.Text, 2) = 0 Then blnValid = False
            End If
        End If

        '---
        Return New CRet(blnValid)

    End Function

    Protected Overrides Sub PVButtonClick(lStrTag As String)

        Dim objSkladnikRozliczenia As CSkladnikRozliczenia = Item

        Select Case lStrTag
            Case "BTOBINFENCIEPLNA"
                ' The child dialog edits the same item modally. Dispose is called because a form
                ' shown with ShowDialog is not disposed on close.
                Dim frmObInfEnCieplna As New FrmSkladnikRozliczeniaObInfEnCieplna
                frmObInfEnCieplna.PVSetItem(Item)
                frmObInfEnCieplna.ShowDialog(Me)
                frmObInfEnCieplna.Dispose()

                If IsNumeric(TxtWrNettoKosztow.Text) Then
                    ' The prompt appears only when the typed cost is numeric and differs from the
                    ' dialog's ObInfEnCieplnaWrKoszt. Answering Yes changes only the text box; the
                    ' object receives the value when PVFillObject runs.
                    If PVToDecimal(TxtWrNettoKosztow.Text, 2) <> objSkladnikRozliczenia.ObInfEnCieplnaWrKoszt Then
                        Dim result As MsgBoxResult = MsgBox("Zaktualizować wartość kosztów?", MsgBoxStyle.YesNo +
                                                      MsgBoxStyle.Question, "Aktualizacja wartości kosztów")
                        If result = MsgBoxResult.Yes Then
                            TxtWrNettoKosztow.Text = Format(objSkladnikRozliczenia.ObInfEnCieplnaWrKoszt, "### ### ##0.00")
                        End If
                    End If
                End If

            Case Else
                ' Tags not handled here fall through to the base form.
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs)

        PVKlawisze()

    End Sub

    Private Sub Rb_CheckedChanged(sender As Object, e As EventArgs)

        PVKlawisze()

    End Sub

    Private Sub ChkZaliczki_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZaliczki.CheckedChanged

        PVKlawisze()

    End Sub

    Private Sub ChkLiczCene_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLiczCene.CheckedChanged

        If ChkLiczCene.Checked Then
            ' Unticking fixed price raises its handler, which disables the price box. The lines
            ' below then lock the fixed-price controls while computed pricing is on.
            ChkStalaCena.Checked = False
            TxtStalaCena.Text = "0,00"
        End If

        ChkStalaCena.Enabled = Not ChkLiczCene.Checked
        TxtStalaCena.Enabled = Not ChkLiczCene.Checked

        PVKlawisze()

    End Sub

    Private Sub ChkStalaCena_CheckedChanged(sender As Object, e As EventArgs) Handles ChkStalaCena.CheckedChanged

        ' This makes the two price options mutually exclusive. Clearing ChkLiczCene runs its
        ' handler, which re-enables the fixed-price controls; after that, this handler disables
        ' ChkLiczCene.
        If ChkStalaCena.Checked Then ChkLiczCene.Checked = False

        TxtStalaCena.Enabled = ChkStalaCena.Checked
        ChkLiczCene.Enabled = Not ChkStalaCena.Checked

        PVKlawisze()

    End Sub


End Class
