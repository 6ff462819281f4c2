''' <summary>
''' Edits one CZmianaSkladnika held in the base form's Item. PVFillForm copies the object into radio
''' buttons, checkboxes, text boxes and combos, and PVFillObject copies them back. Each checkbox
''' flag is stored on the object, and its matching value is read from its control only when the flag
''' is set. PVKlawisze recomputes which controls are enabled after radio, checkbox, combo and picker
''' changes, then runs PVValidateForm, whose result enables OK and Save. Components and sets come
''' from picker forms whose OK events write straight into the object, while the source-year and
''' usage pickers open a modal list and store the rows picked.
''' </summary>
Public NotInheritable Class frmZmianaSkladnika
    Inherits frmBaseItem

    ''' <summary>
    ''' Picker for the target component; while it is set, its PVFormEvent handler fills Skladnik,
    ''' and it is cleared when the picker reports close.
    ''' </summary>
    Private WithEvents fSkladnikiSkladnik As frmSkladniki
    ''' <summary>
    ''' Picker for the source component used in the FromSkladnik parameter mode; its OK event fills
    ''' SkladnikFrom.
    ''' </summary>
    Private WithEvents fSkladnikiSkladnikFrom As frmSkladniki
    ''' <summary>
    ''' Picker for a component set, used only when the action adds or deletes a set.
    ''' </summary>
    Private WithEvents fZestawySkladnikow As frmZestawySkladnikow

    ''' <summary>
    ''' Wypełnia formatkę
    ''' </summary>
    ''' <remarks>0.9.9</remarks>
    Protected Overrides Sub PVFillForm()
        ' Item comes from the base form untyped, so it is narrowed to the concrete change object
        ' once here.
        Dim fObject As CZmianaSkladnika = Item
        Select Case fObject.ActionType
            Case CZmianaSkladnika.eActionType.AddSkladnik
                RbActionNewSkladnik.Checked = True
            Case CZmianaSkladnika.eActionType.AddZestaw
                RbActionNewZestaw.Checked = True
            Case CZmianaSkladnika.eActionType.DeleteSkladnik
                RbActionDeleteSkladnik.Checked = True
            Case CZmianaSkladnika.eActionType.DeleteZestaw
                RbActionDeleteZestaw.Checked = True
            Case CZmianaSkladnika.eActionType.UpdateSkladnik
                RbActionUpdateSkladnik.Checked = True
            Case CZmianaSkladnika.eActionType.TypDokumentu
                RbTypDokumentu.Checked = True
        End Select
        Select Case fObject.ParamsType
            Case CZmianaSkladnika.eParamsType.NewValues
                RbParamsNew.Checked = True
            Case CZmianaSkladnika.eParamsType.FromSkladnik
                RbParamsFromSkladnik.Checked = True
            Case CZmianaSkladnika.eParamsType.FromSkladnikRok
                RbParamsFromSkladnikRok.Checked = True
            Case CZmianaSkladnika.eParamsType.FromZuzycieOdDo
                RbParamsZuzycieOdDo.Checked = True
        End Select
        ' The format masks match the decimal places PVFillObject later passes to PVToDecimal: 4
        ' for quantity and index, 2 for prices and areas, 0 for the number of persons.
        TxtIlosc.Text = Format(fObject.Ilosc, "### ##0.0000")
        TxtCenaNetto.Text = Format(fObject.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(fObject.CenaBrutto, "### ### ##0.00")
        TxtCenaWskaznik.Text = Format(fObject.CenaWskaznik, "0.0000")
        TxtSkladnikFrom.Text = fObject.SkladnikFrom.Nazwa
        TxtLokalOsoby.Text = Format(fObject.LokalOsoby, "0")
        TxtLokalPowOd.Text = Format(fObject.LokalPowOd, "0.00")
        TxtLokalPowDo.Text = Format(fObject.LokalPowDo, "0.00")
        ChkOsiedle.Checked = fObject.BOsiedle
        ChkBudynek.Checked = fObject.BBudynek
        ChkNieruchomosc.Checked = fObject.BNieruchomosc
        ChkTypLokalu.Checked = fObject.BTypLokalu
        ChkCecha.Checked = fObject.BCecha
        ChkLokalOsoby.Checked = fObject.BLokalOsoby
        ChkStatusLokalu.Checked = fObject.BStatusLokalu
        ChkLokalPowOdDo.Checked = fObject.BLokalPowOdDo
        ChkIlosc.Checked = fObject.BIlosc
        ChkJm.Checked = fObject.BJm
        ChkCena.Checked = fObject.BCena
        ChkCenaWskaznik.Checked = fObject.BCenaWskaznik
        ChkStawkaVat.Checked = fObject.BStawkaVat
        ChkAktStatus.Checked = fObject.BAktStatus
        ChkPrzeliczIlosc.Checked = fObject.BPrzeliczIlosc
        ' The building collection is filled before its combo is built; the other lists are used as
        ' they stand.
        ObjApp.BudynkiAll.FillCollection(True)
        ' In each FillCbo call the CListItem built from the object's id marks the entry to
        ' preselect, and Nothing means no extra entry is added.
        ObjApp.OsiedlaAll.FillCbo(CboOsiedle, New CListItem(fObject.Osiedle.Id), Nothing)
        ObjApp.BudynkiAll.FillCbo(CboBudynek, New CListItem(fObject.Budynek.Id), Nothing)
        ObjApp.NieruchomosciAll.FillCbo(CboNieruchomosc, New CListItem(fObject.Nieruchomosc.Id), Nothing)
        ObjApp.TypyLokali.FillCbo(CboTypLokalu, New CListItem(fObject.TypLokalu.Id), Nothing)
        ObjApp.FillCboCechyLokalu(CboCecha)
        ObjApp.FillAnyCbo(CboStatusLokalu, "SELECT * FROM tbStatusyLokali ORDER BY Id", New CListItem(fObject.StatusLokalu.Id), Nothing)
        ObjApp.JednostkiMiar.FillCbo(CboJm, New CListItem(fObject.Jm.Id), Nothing)
        ObjApp.JednostkiMiar.FillCbo(CboJmNa, New CListItem(fObject.JmNa.Id), Nothing)
        ObjApp.StawkiVat.FillCbo(CboStawkaVat, New CListItem(fObject.StawkaVat.Id), Nothing)
        ' Both branches add an extra id-0 entry meaning no charges; when the object has no
        ' document type, id 0 is preselected, so that entry shows.
        If Not IsNothing(fObject.TypDokumentu) Then
            ObjApp.FillAnyCbo(CboTypDokumentu, "SELECT * FROM tbTypyDokumentowCzynszowych " & _
                            "WHERE Zaliczka = " & CStr(CApp.YesNo.Yes) & " " & _
                            "ORDER BY Sort, Nazwa", _
                            New CListItem(fObject.TypDokumentu.Id), _
                            New CListItem(0, "Nie naliczaj opłat"))
        Else
            ObjApp.FillAnyCbo(CboTypDokumentu, "SELECT * FROM tbTypyDokumentowCzynszowych " & _
                            "WHERE Zaliczka = " & CStr(CApp.YesNo.Yes) & " " & _
                            "ORDER BY Sort, Nazwa", _
                            New CListItem(0), _
                            New CListItem(0, "Nie naliczaj opłat"))
        End If
        ' The per-component document type always opens on its id-0 entry, meaning the premises
        ' default, not on a value stored in the object.
        ObjApp.FillAnyCbo(CboTypDokumentuNaliczeniaSkladnika, "SELECT * FROM tbTypyDokumentowCzynszowych " & _
                            "WHERE Zaliczka = " & CStr(CApp.YesNo.Yes) & " " & _
                            "ORDER BY Sort, Nazwa", _
                            New CListItem(0), _
                            New CListItem(0, "Taki jak domyślny dla lokalu"))
        ' Index 0 is Yes and index 1 is No; any AktStatus other than Yes selects index 1.
        CboAktStatus.Items.Clear()
        CboAktStatus.Items.Add(New CListItem(CApp.YesNo.Yes, "Aktywny"))
        CboAktStatus.Items.Add(New CListItem(CApp.YesNo.No, "Nie aktywny"))
        If fObject.AktStatus = CApp.YesNo.Yes Then
            CboAktStatus.SelectedIndex = 0
        Else
            CboAktStatus.SelectedIndex = 1
        End If
        ' Set actions show the set's name and all other actions show the component's name;
        ' PVKlawisze repeats this choice whenever the radios change.
        If fObject.ActionType = CZmianaSkladnika.eActionType.AddZestaw Or _
          fObject.ActionType = CZmianaSkladnika.eActionType.DeleteZestaw Then
            TxtSkladnik.Text = fObject.Zestaw.Nazwa
        Else
            TxtSkladnik.Text = fObject.Skladnik.Nazwa
        End If
        ObjApp.Ewidencja.Okresy.FillCbo(CboOkresEwidencji, Nothing, Nothing)
        ' The last period filled into the list is removed, so it can't be picked as the source
        ' year, while the usage-period combo below keeps the full list.
        If CboOkresEwidencji.Items.Count > 0 Then CboOkresEwidencji.Items.RemoveAt(CboOkresEwidencji.Items.Count - 1)
        ObjApp.Ewidencja.Okresy.FillCbo(CboZuzycieOkresEwidencji, Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Joins the names of the chosen usage components with ", ", so components A and B give "A, B";
    ''' an empty collection leaves the box empty.
    ''' </summary>
    Private Sub FillTxtZuzycieSkladniki()
        Dim fObject As CZmianaSkladnika = Item
        Dim fTxt As String = ""
        For Each fSkladnik As CSkladnik In fObject.ZuzycieSkladniki
            fTxt += IIf(fTxt = "", "", ", ") & fSkladnik.Nazwa
        Next
        TxtZuzycieSkladnik.Text = fTxt
    End Sub
    ''' <summary>
    ''' Reads the form back into the object; only the radio buttons that are checked change
    ''' ActionType and ParamsType, so if none is checked the previous values stay.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim fObject As CZmianaSkladnika = Item
        If RbActionNewSkladnik.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.AddSkladnik
        End If
        If RbActionNewZestaw.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.AddZestaw
        End If
        If RbActionUpdateSkladnik.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.UpdateSkladnik
        End If
        If RbActionDeleteSkladnik.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.DeleteSkladnik
        End If
        If RbActionDeleteZestaw.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.DeleteZestaw
        End If
        ' BTypDokumentu is true only for the document-type action, and it gates the document type
        ' assignment just below.
        If RbTypDokumentu.Checked Then
            fObject.ActionType = CZmianaSkladnika.eActionType.TypDokumentu
            fObject.BTypDokumentu = True
        Else
            fObject.BTypDokumentu = False
        End If
        ' Id 0 is the added no-charges entry: it clears TypDokumentu, while a positive id creates
        ' a new document type object. Both happen only in the document-type action; otherwise the
        ' stored type is left alone.
        If CType(CboTypDokumentu.SelectedItem, CListItem).Id > 0 Then
            If fObject.BTypDokumentu Then
                fObject.TypDokumentu = New CTypDokumentuCzynszowego(CType(CboTypDokumentu.SelectedItem, CListItem).Id)
            End If
        Else
            If fObject.BTypDokumentu Then
                fObject.TypDokumentu = Nothing
            End If
        End If
        If RbParamsNew.Checked Then
            fObject.ParamsType = CZmianaSkladnika.eParamsType.NewValues
        End If
        If RbParamsFromSkladnik.Checked Then
            fObject.ParamsType = CZmianaSkladnika.eParamsType.FromSkladnik
        End If
        If RbParamsFromSkladnikRok.Checked Then
            fObject.ParamsType = CZmianaSkladnika.eParamsType.FromSkladnikRok
        End If
        If RbParamsZuzycieOdDo.Checked Then
            fObject.ParamsType = CZmianaSkladnika.eParamsType.FromZuzycieOdDo
        End If
        ' The second argument is the number of decimals, matching the masks used when the form was
        ' filled.
        fObject.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
        fObject.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        fObject.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
        fObject.CenaWskaznik = PVToDecimal(TxtCenaWskaznik.Text, 4)
        fObject.LokalOsoby = PVToDecimal(TxtLokalOsoby.Text, 0)
        fObject.LokalPowOd = PVToDecimal(TxtLokalPowOd.Text, 2)
        fObject.LokalPowDo = PVToDecimal(TxtLokalPowDo.Text, 2)
        fObject.BOsiedle = ChkOsiedle.Checked
        fObject.BBudynek = ChkBudynek.Checked
        fObject.BNieruchomosc = ChkNieruchomosc.Checked
        fObject.BTypLokalu = ChkTypLokalu.Checked
        fObject.BCecha = ChkCecha.Checked
        fObject.BLokalOsoby = ChkLokalOsoby.Checked
        fObject.BStatusLokalu = ChkStatusLokalu.Checked
        fObject.BLokalPowOdDo = ChkLokalPowOdDo.Checked
        fObject.BIlosc = ChkIlosc.Checked
        fObject.BPrzeliczIlosc = ChkPrzeliczIlosc.Checked
        fObject.BJm = ChkJm.Checked
        fObject.BCena = ChkCena.Checked
        fObject.BCenaWskaznik = ChkCenaWskaznik.Checked
        fObject.BStawkaVat = ChkStawkaVat.Checked
        fObject.BAktStatus = ChkAktStatus.Checked
        fObject.BTypDokumentuDlaSkladnika = ChkTypDokumentuNaliczeniaSkladnika.Checked
        ' Each value is taken from its combo only when its flag is set, so unchecked fields keep
        ' whatever the object already held.
        If fObject.BOsiedle Then _
            fObject.Osiedle = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id)
        If fObject.BBudynek Then _
            fObject.Budynek = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id)
        If fObject.BNieruchomosc Then _
            fObject.Nieruchomosc = New CNieruchomosc(CType(CboNieruchomosc.SelectedItem, CListItem).Id)
        If fObject.BTypLokalu Then _
            fObject.TypLokalu = New CTypLokalu(CType(CboTypLokalu.SelectedItem, CListItem).Id)
        If fObject.BStatusLokalu Then _
            fObject.StatusLokalu = New CStatusLokalu(CType(CboStatusLokalu.SelectedItem, CListItem).Id)
        ' The feature is stored as the combo's text, not as a list item id.
        If fObject.BCecha Then _
            fObject.Cecha = CboCecha.Text
        If fObject.BJm Then _
            fObject.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        If fObject.BPrzeliczIlosc Then _
            fObject.JmNa = New CJm(CType(CboJmNa.SelectedItem, CListItem).Id)
        If fObject.BStawkaVat Then _
            fObject.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        ' The combo holds YesNo values as ids, so the id is cast back to the enum.
        If fObject.BAktStatus Then _
            fObject.AktStatus = CType(CType(CboAktStatus.SelectedItem, CListItem).Id, CApp.YesNo)
        If fObject.BTypDokumentuDlaSkladnika Then _
            fObject.TypDokumentuDlaSkladnika = New CTypDokumentuCzynszowego(CType(CboTypDokumentuNaliczeniaSkladnika.SelectedItem, CListItem).Id)
        ' The source year is read only in the year mode and only when a period is selected;
        ' otherwise OkresEwidencji keeps its earlier value.
        If RbParamsFromSkladnikRok.Checked And Not IsNothing(CboOkresEwidencji.SelectedItem) Then _
            fObject.OkresEwidencji = ObjApp.Ewidencja.Okresy.ItemById(CType(CboOkresEwidencji.SelectedItem, CListItem).Id)
        ' The usage period is read in every parameter mode, not only in the usage mode, when one is selected.
        If Not IsNothing(CboZuzycieOkresEwidencji.SelectedItem) Then _
            fObject.ZuzycieOkresEwidencji = ObjApp.Ewidencja.Okresy.ItemById(CType(CboZuzycieOkresEwidencji.SelectedItem, CListItem).Id)
        ' The date pickers' time part is dropped, so only the day is stored.
        fObject.ZuzycieDataOd = DtZuzycieDataOd.Value.Date
        fObject.ZuzycieDataDo = DtZuzycieDataDo.Value.Date
        ' The NumericUpDown value is a Decimal and is converted to the Integer the object expects.
        fObject.ZuzycieZaokr = Convert.ToInt32(NudZuzycieZaokr.Value)
        fObject.ZuzycieMnoznik = PVToDecimal(TxtZuzycieMnoznik.Text, 2)
        ' The checkbox is stored as the YesNo enum rather than a Boolean.
        If ChkZuzyciePlusNiedobory.Checked Then
            fObject.ZuzyciePlusNiedobory = CApp.YesNo.Yes
        Else
            fObject.ZuzyciePlusNiedobory = CApp.YesNo.No
        End If
    End Sub
    ''' <summary>
    ''' Recomputes enabling for the whole form from the current radios and checkboxes; picker
    ''' events, combo changes and checkbox handlers all call it, so it must only read state and set
    ''' enabling and labels.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim fObject As CZmianaSkladnika = Item
        ' The persons filter is shown only when the first two characters of the application's
        ' product version, as a number, are at least 13.
        ChkLokalOsoby.Visible = CInt(Strings.Left(Application.ProductVersion, 2)) >= "13"
        TxtLokalOsoby.Visible = CInt(Strings.Left(Application.ProductVersion, 2)) >= "13"
        ' The document-type action uses only its own group box; the component and parameter groups
        ' are switched off for it.
        GBoxSkladnik.Enabled = Not RbTypDokumentu.Checked
        GBoxTypDokumentu.Enabled = RbTypDokumentu.Checked
        GBoxParams.Enabled = Not RbTypDokumentu.Checked
        If RbActionNewZestaw.Checked Or RbActionDeleteZestaw.Checked Then
            TxtSkladnik.Text = fObject.Zestaw.Nazwa
        Else
            TxtSkladnik.Text = fObject.Skladnik.Nazwa
        End If
        ' This later assignment replaces the one above, so the parameter box ends enabled only for
        ' adding or updating a single component.
        GBoxParams.Enabled = RbActionNewSkladnik.Checked Or RbActionUpdateSkladnik.Checked
        CboOsiedle.Enabled = ChkOsiedle.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
        CboNieruchomosc.Enabled = ChkNieruchomosc.Checked
        CboTypLokalu.Enabled = ChkTypLokalu.Checked
        CboCecha.Enabled = ChkCecha.Checked
        TxtLokalOsoby.Enabled = ChkLokalOsoby.Checked
        CboStatusLokalu.Enabled = ChkStatusLokalu.Checked
        TxtLokalPowOd.Enabled = ChkLokalPowOdDo.Checked
        TxtLokalPowDo.Enabled = ChkLokalPowOdDo.Checked
        ' Quantity can be set with new values and both copy modes, but unit conversion, unit, VAT
        ' rate and status only with new values.
        ChkIlosc.Enabled = RbParamsNew.Checked Or RbParamsFromSkladnik.Checked Or RbParamsFromSkladnikRok.Checked
        ChkPrzeliczIlosc.Enabled = RbParamsNew.Checked
        ChkJm.Enabled = RbParamsNew.Checked
        ' The price index and the price exclude each other: each is disabled while the other is
        ' checked, and Chk_CheckedChanged unchecks the other one when either is ticked.
        ChkCenaWskaznik.Enabled = RbParamsNew.Checked And RbActionUpdateSkladnik.Checked And Not ChkCena.Checked
        ChkCena.Enabled = (RbParamsNew.Checked Or RbParamsFromSkladnik.Checked Or RbParamsFromSkladnikRok.Checked) And Not ChkCenaWskaznik.Checked
        ChkStawkaVat.Enabled = RbParamsNew.Checked
        ChkAktStatus.Enabled = RbParamsNew.Checked
        ChkTypDokumentuNaliczeniaSkladnika.Enabled = RbParamsNew.Checked Or RbActionUpdateSkladnik.Checked
        ' The quantity box is enabled in all four parameter modes, usage included, while its
        ' checkbox is enabled only in the first three.
        TxtIlosc.Enabled = ChkIlosc.Checked And _
                           (RbParamsNew.Checked Or _
                            RbParamsFromSkladnik.Checked Or _
                            RbParamsFromSkladnikRok.Checked Or _
                            RbParamsZuzycieOdDo.Checked)
        TxtCenaWskaznik.Enabled = ChkCenaWskaznik.Checked And RbParamsNew.Checked And Not ChkCena.Checked
        TxtCenaNetto.Enabled = ChkCena.Checked _
                                    And (RbParamsNew.Checked Or _
                                    RbParamsFromSkladnik.Checked _
                                    Or RbParamsFromSkladnikRok.Checked) And Not ChkCenaWskaznik.Checked
        TxtCenaBrutto.Enabled = ChkCena.Checked _
                                    And (RbParamsNew.Checked Or _
                                    RbParamsFromSkladnik.Checked _
                                    Or RbParamsFromSkladnikRok.Checked) And Not ChkCenaWskaznik.Checked
        CboJm.Enabled = ChkJm.Checked And RbParamsNew.Checked
        CboStawkaVat.Enabled = ChkStawkaVat.Checked And RbParamsNew.Checked
        CboAktStatus.Enabled = ChkAktStatus.Checked And RbParamsNew.Checked
        ' This replaces the earlier setting, so unit conversion needs both a checked quantity and
        ' the new-values mode.
        ChkPrzeliczIlosc.Enabled = ChkIlosc.Checked And RbParamsNew.Checked
        ' The target unit needs conversion to be checked and also enabled, which ties it to the
        ' quantity checkbox as well.
        CboJmNa.Enabled = ChkPrzeliczIlosc.Checked And ChkPrzeliczIlosc.Enabled And RbParamsNew.Checked
        CboTypDokumentuNaliczeniaSkladnika.Enabled = ChkTypDokumentuNaliczeniaSkladnika.Checked And RbParamsNew.Checked
        BtSkladnikFrom.Enabled = RbParamsFromSkladnik.Checked
        ' The year and usage modes are offered only when the action updates a component;
        ' PVOnRbChanged moves back to new values when that action is left.
        RbParamsFromSkladnikRok.Enabled = RbActionUpdateSkladnik.Checked
        CboOkresEwidencji.Enabled = RbParamsFromSkladnikRok.Checked
        BtSkladnikFromRok.Enabled = RbParamsFromSkladnikRok.Checked
        RbParamsZuzycieOdDo.Enabled = RbActionUpdateSkladnik.Checked
        CboZuzycieOkresEwidencji.Enabled = RbParamsZuzycieOdDo.Checked
        DtZuzycieDataOd.Enabled = RbParamsZuzycieOdDo.Checked
        DtZuzycieDataDo.Enabled = RbParamsZuzycieOdDo.Checked
        BtZuzycieSkladnik.Enabled = RbParamsZuzycieOdDo.Checked
        BtZuzycieSkladnik.Enabled = RbParamsZuzycieOdDo.Checked
        ChkZuzyciePlusNiedobory.Enabled = RbParamsZuzycieOdDo.Checked
        NudZuzycieZaokr.Enabled = RbParamsZuzycieOdDo.Checked
        TxtZuzycieMnoznik.Enabled = RbParamsZuzycieOdDo.Checked
        ' Validation runs at the end of every refresh, so OK and Save follow each edit at once.
        Dim fCRet As CRet = PVValidateForm()
        BtOk.Enabled = fCRet.BResult
        BtSave.Enabled = fCRet.BResult
    End Sub
    ''' <summary>
    ''' Starts from success and sets BResult to False for each rule that fails; no message is
    ''' produced, and the result only switches OK and Save.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim fCRet As New CRet(True)
        Dim fObject As CZmianaSkladnika = Item
        ' Component actions need a stored component with a positive id and set actions need a set;
        ' the document-type action checks neither.
        If RbActionDeleteSkladnik.Checked Or _
            RbActionNewSkladnik.Checked Or _
            RbActionUpdateSkladnik.Checked Then
            If fObject.Skladnik.Id <= 0 Then _
                fCRet.BResult = False
        ElseIf RbActionDeleteZestaw.Checked Or _
            RbActionNewZestaw.Checked Then
            If fObject.Zestaw.Id <= 0 Then _
                fCRet.BResult = False
        End If
        If ChkOsiedle.Checked And _
            IsNothing(CboOsiedle.SelectedItem) Then _
            fCRet.BResult = False
        If ChkBudynek.Checked And _
            IsNothing(CboBudynek.SelectedItem) Then _
            fCRet.BResult = False
        If ChkNieruchomosc.Checked And _
            IsNothing(CboNieruchomosc.SelectedItem) Then _
            fCRet.BResult = False
        If ChkTypLokalu.Checked And _
            IsNothing(CboTypLokalu.SelectedItem) Then _
            fCRet.BResult = False
        ' Each checked filter needs a selection in its combo or a number in its text box;
        ' unchecked filters are ignored.
        If ChkLokalOsoby.Checked And Not PVIsDecimal(TxtLokalOsoby.Text) Then fCRet.BResult = False
        If ChkStatusLokalu.Checked And IsNothing(CboStatusLokalu.SelectedItem) Then
            fCRet.BResult = False
        End If
        If ChkLokalPowOdDo.Checked And (Not PVIsDecimal(TxtLokalPowOd.Text) _
                                            Or Not PVIsDecimal(TxtLokalPowDo.Text)) Then
            fCRet.BResult = False
        End If
        ' Adding a new component with new values requires all six parameter checkboxes, so the new
        ' component gets a full set of values.
        If RbActionNewSkladnik.Checked And RbParamsNew.Checked Then
            If Not ChkIlosc.Checked Then fCRet.BResult = False
            If Not ChkCena.Checked Then fCRet.BResult = False
            If Not ChkJm.Checked Then fCRet.BResult = False
            If Not ChkStawkaVat.Checked Then fCRet.BResult = False
            If Not ChkAktStatus.Checked Then fCRet.BResult = False
            If Not ChkTypDokumentuNaliczeniaSkladnika.Checked Then fCRet.BResult = False
        End If
        If RbParamsNew.Checked Then
            If ChkIlosc.Checked And Not PVIsDecimal(TxtIlosc.Text) Then _
               fCRet.BResult = False
            If ChkCenaWskaznik.Checked And Not PVIsDecimal(TxtCenaWskaznik.Text) Then _
                fCRet.BResult = False
            If ChkCenaWskaznik.Checked And PVIsDecimal(TxtCenaWskaznik.Text) Then
                ' The index must lie above 0 and at most 10: 0 and 10.5 fail, while 0.0001 and 10
                ' pass.
                If PVToDecimal(TxtCenaWskaznik.Text, 4) <= 0 Or
                    PVToDecimal(TxtCenaWskaznik.Text, 4) > 10 Then
                    fCRet.BResult = False
                End If
            End If
            If ChkCena.Checked And (Not PVIsDecimal(TxtCenaNetto.Text) Or Not PVIsDecimal(TxtCenaBrutto.Text)) Then
                fCRet.BResult = False
            End If
            If ChkJm.Checked And IsNothing(CboJm.SelectedItem) Then
                fCRet.BResult = False
            End If
            If ChkStawkaVat.Checked And IsNothing(CboStawkaVat.SelectedItem) Then
                fCRet.BResult = False
            End If
            If ChkAktStatus.Checked And IsNothing(CboAktStatus.SelectedItem) Then
                fCRet.BResult = False
            End If
            If ChkTypDokumentuNaliczeniaSkladnika.Checked And IsNothing(CboTypDokumentuNaliczeniaSkladnika.SelectedItem) Then
                fCRet.BResult = False
            End If
        End If
        ' The source component must already have been chosen through its picker, which sets a
        ' positive id.
        If RbParamsFromSkladnik.Checked Then
            If fObject.SkladnikFrom.Id <= 0 Then _
                fCRet.BResult = False
        End If
        ' The year mode needs a source component, a year, and at least one of quantity or price,
        ' each with a number.
        If RbParamsFromSkladnikRok.Checked Then
            If IsNothing(fObject.SkladnikFromRok) Then fCRet.BResult = False
            If IsNothing(CboOkresEwidencji.SelectedItem) Then fCRet.BResult = False
            If Not ChkIlosc.Checked And Not ChkCena.Checked Then fCRet.BResult = False
            If ChkIlosc.Checked And Not PVIsDecimal(TxtIlosc.Text) Then _
               fCRet.BResult = False
            If ChkCena.Checked And (Not PVIsDecimal(TxtCenaNetto.Text) Or Not PVIsDecimal(TxtCenaBrutto.Text)) Then
                fCRet.BResult = False
            End If
        End If
        ' The usage mode needs at least one component, a period and a numeric multiplier.
        If RbParamsZuzycieOdDo.Checked Then
            If fObject.ZuzycieSkladniki.Count = 0 Then fCRet.BResult = False
            If IsNothing(CboZuzycieOkresEwidencji.SelectedItem) Then fCRet.BResult = False
            If Not PVIsDecimal(TxtZuzycieMnoznik.Text) Then fCRet.BResult = False
        End If
        Return fCRet
    End Function

    ''' <summary>
    ''' The source-year component and the usage components are picked from lists built for the
    ''' chosen year, so changing a period discards the earlier choice.
    ''' </summary>
    Protected Overrides Sub PVOnCboBoxChanged(sender As Object, e As EventArgs)
        Dim fObject As CZmianaSkladnika = Item
        If sender Is CboOkresEwidencji Then
            fObject.SkladnikFromRok = Nothing
            TxtSkladnikFromRok.Text = ""
            PVKlawisze()
        ElseIf sender Is CboZuzycieOkresEwidencji Then
            ' A new empty collection replaces the list instead of removing items, and the text box
            ' is refilled to match.
            fObject.ZuzycieSkladniki = New Collection
            FillTxtZuzycieSkladniki()
            If Not IsNothing(CboZuzycieOkresEwidencji.SelectedItem) Then
                Dim fZuzycieOkresEwidencji As COkresEwidencji = _
                    ObjApp.Ewidencja.Okresy.ItemById(CType(CboZuzycieOkresEwidencji.SelectedItem, CListItem).Id)
                ' The date range is reset to the whole year of the chosen period, from its first
                ' to its last day, or to the current year when no period is selected.
                DtZuzycieDataOd.Value = fZuzycieOkresEwidencji.Rok & "-01-01"
                DtZuzycieDataDo.Value = fZuzycieOkresEwidencji.Rok & "-12-31"
            Else
                DtZuzycieDataOd.Value = Now.Year & "-01-01"
                DtZuzycieDataDo.Value = Now.Year & "-12-31"
            End If
            PVKlawisze()
        Else
            MyBase.PVOnCboBoxChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the update action clears the year mode and selects new values, since the year and
    ''' usage modes are only enabled for updates. Any other radio change clears the price index
    ''' before the base handling runs.
    ''' </summary>
    Protected Overrides Sub PVOnRbChanged(sender As Object, e As EventArgs)
        If sender Is RbActionUpdateSkladnik Then
            If Not RbActionUpdateSkladnik.Checked Then
                RbParamsFromSkladnikRok.Checked = False
                RbParamsNew.Checked = True
            End If
        Else
            ChkCenaWskaznik.Checked = False
            MyBase.PVOnRbChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes enabling when a combo's selection changes.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Opens the set picker for set actions and the component picker otherwise; a picker that is
    ''' still linked is not opened a second time.
    ''' </summary>
    Private Sub BtSkladnik_Click(sender As Object, e As EventArgs) Handles BtSkladnik.Click
        If RbActionNewZestaw.Checked Or RbActionDeleteZestaw.Checked Then
            If IsNothing(fZestawySkladnikow) Then
                fZestawySkladnikow = ObjApp.fZestawySkladnikow
                fZestawySkladnikow.Show()
                fZestawySkladnikow.SetFocus()
            End If
        Else
            If IsNothing(fSkladnikiSkladnik) Then
                ' Clearing the source-picker field detaches its handler, so an OK from the picker
                ' updates only the target component.
                fSkladnikiSkladnikFrom = Nothing
                fSkladnikiSkladnik = ObjApp.fSkladniki
                fSkladnikiSkladnik.Show()
                fSkladnikiSkladnik.SetFocus()
            End If
        End If
    End Sub
    Private Sub BtSkladnikFrom_Click(sender As Object, e As EventArgs) Handles BtSkladnikFrom.Click
        If IsNothing(fSkladnikiSkladnikFrom) Then
            ' The target-picker field is cleared so that an OK from the picker fills only
            ' SkladnikFrom.
            fSkladnikiSkladnik = Nothing
            fSkladnikiSkladnikFrom = ObjApp.fSkladniki
            fSkladnikiSkladnikFrom.Show()
            fSkladnikiSkladnikFrom.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Shows a modal list of all components for the year chosen in the source-year combo, and
    ''' stores the one picked as SkladnikFromRok.
    ''' </summary>
    Private Sub BtSkladnikFromRok_Click(sender As Object, e As EventArgs) Handles BtSkladnikFromRok.Click
        Dim fObject As CZmianaSkladnika = Item
        Dim fUniList As CUniList = Nothing
        If IsNothing(CboOkresEwidencji.SelectedItem) Then
            MsgBox("Nie wybrano roku!", MsgBoxStyle.Exclamation, "Wybór składnika")
            Exit Sub
        End If
        Dim fSqlCommand As New CSqlCommand("SELECT Id, Nazwa AS Nazwa", "FROM tbSkladniki", "ORDER BY Nazwa")
        ' The selected period's display text is converted to an integer and passed as the year, so
        ' that text must be a plain number.
        fUniList = New CUniList(ObjApp.Ewidencja.Symbol, CInt(CType(CboOkresEwidencji.SelectedItem, CListItem).Text), fSqlCommand)
        fUniList.AddColumn("Nazwa składnika", "Nazwa", 300, HorizontalAlignment.Left, "")
        Dim fForm As New frmUniList
        fForm.PVSetItem(fUniList)
        Me.Cursor = Cursors.WaitCursor
        fForm.PVFillFormControls()
        Me.Cursor = Cursors.Default
        If fForm.ShowDialog(Me) = DialogResult.OK Then
            Dim fSkladnik As New CSkladnik
            ' The component is built from the returned Id and Nazwa columns rather than loaded by
            ' id.
            fSkladnik.Id = CInt(fUniList.GetRetValue("Id"))
            fSkladnik.Nazwa = fUniList.GetRetValue("Nazwa")
            fObject.SkladnikFromRok = fSkladnik
            TxtSkladnikFromRok.Text = fSkladnik.Nazwa
        End If
        ' The modal list is disposed after use, whether or not a row was picked, and enabling is
        ' then refreshed.
        fForm.Dispose()
        PVKlawisze()
    End Sub
    Private Sub BtZuzycieSkladnik_Click(sender As Object, e As EventArgs) Handles BtZuzycieSkladnik.Click
        Dim fObject As CZmianaSkladnika = Item
        Dim fUniList As CUniList = Nothing
        If IsNothing(CboZuzycieOkresEwidencji.SelectedItem) Then
            MsgBox("Nie wybrano roku!", MsgBoxStyle.Exclamation, "Wybór składnika")
            Exit Sub
        End If
        ' Lists only components linked to at least one meter type; DISTINCT keeps one row for a
        ' component with several links.
        Dim fSqlCommand As New CSqlCommand("SELECT DISTINCT S.Id, S.Nazwa AS Nazwa", "FROM tbSkladniki AS S INNER JOIN tbSkladnikiTypowMiernikow STM ON S.Id = STM.IdSkladnika ", "ORDER BY S.Nazwa")
        fUniList = New CUniList(ObjApp.Ewidencja.Symbol, CInt(CType(CboZuzycieOkresEwidencji.SelectedItem, CListItem).Text), fSqlCommand)
        fUniList.AddColumn("Nazwa składnika", "Nazwa", 300, HorizontalAlignment.Left, "")
        Dim fForm As New frmUniList
        fForm.PVSetItem(fUniList)
        Me.Cursor = Cursors.WaitCursor
        fForm.PVFillFormControls()
        Me.Cursor = Cursors.Default
        If fForm.ShowDialog(Me) = DialogResult.OK Then
            Dim fSkladnik As CSkladnik = Nothing
            ' Ids and names are read as two parallel collections and paired by index, so both must
            ' list the rows in the same order.
            Dim fIds As CCollection = fUniList.GetRetValues("Id")
            Dim fNazwyId As CCollection = fUniList.GetRetValues("Nazwa")
            For i As Integer = 0 To fIds.Count - 1
                fSkladnik = New CSkladnik
                fSkladnik.Id = CInt(fIds(i))
                fSkladnik.Nazwa = CStr(fNazwyId(i))
                ' Picked components are added to the existing list, so picking the same component
                ' again adds it a second time; only a period change clears the list.
                fObject.ZuzycieSkladniki.Add(fSkladnik)
            Next
            FillTxtZuzycieSkladniki()
        End If
        fForm.Dispose()
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Clearing the picker fields detaches their event handlers, so a picker left open can no
    ''' longer write into this form's object.
    ''' </summary>
    Private Sub frmZmianaSkladnika_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fSkladnikiSkladnik = Nothing
        fSkladnikiSkladnikFrom = Nothing
        fZestawySkladnikow = Nothing
    End Sub

    ''' <summary>
    ''' On OK the component is rebuilt from the picked object's id and its name shown; on close the
    ''' field is cleared so the button can open the picker again.
    ''' </summary>
    Private Sub fSkladnikiSkladnik_PVFormEvent(sender As System.Windows.Forms.Form, e As CFormEvent) Handles fSkladnikiSkladnik.PVFormEvent
        Dim fObject As CZmianaSkladnika = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSkladnikiSkladnik = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fObject.Skladnik = New CSkladnik(CType(e.Item, CBaseDbObject).Id)
                TxtSkladnik.Text = fObject.Skladnik.Nazwa
                PVKlawisze()
        End Select
    End Sub
    Private Sub fSkladnikiSkladnikFrom_PVFormEvent(sender As System.Windows.Forms.Form, e As CFormEvent) Handles fSkladnikiSkladnikFrom.PVFormEvent
        Dim fObject As CZmianaSkladnika = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSkladnikiSkladnikFrom = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fObject.SkladnikFrom = New CSkladnik(CType(e.Item, CBaseDbObject).Id)
                TxtSkladnikFrom.Text = fObject.SkladnikFrom.Nazwa
                PVKlawisze()
        End Select
    End Sub
    ''' <summary>
    ''' Refreshes enabling when a radio button changes.
    ''' </summary>
    Private Sub Rb_CheckedChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub
    Private Sub fZestawySkladnikow_PVFormEvent(sender As System.Windows.Forms.Form, e As CFormEvent) Handles fZestawySkladnikow.PVFormEvent
        Dim fObject As CZmianaSkladnika = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZestawySkladnikow = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fObject.Zestaw = New CZestawSkladnikow(CType(e.Item, CBaseDbObject).Id)
                TxtSkladnik.Text = fObject.Zestaw.Nazwa
                PVKlawisze()
        End Select
    End Sub
    ''' <summary>
    ''' Unchecking quantity also unchecks unit conversion, and ticking the price or the price index
    ''' unchecks the other, before enabling is refreshed.
    ''' </summary>
    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs)
        If Not ChkIlosc.Checked And ChkPrzeliczIlosc.Checked Then ChkPrzeliczIlosc.Checked = False
        If sender Is ChkCenaWskaznik Then
            If ChkCenaWskaznik.Checked Then ChkCena.Checked = False
        ElseIf sender Is ChkCena Then
            If ChkCena.Checked Then ChkCenaWskaznik.Checked = False
        End If
        PVKlawisze()
    End Sub
End Class
