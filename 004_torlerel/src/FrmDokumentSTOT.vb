''' <summary>
''' Edits a fixed-asset document (CDokumentST) and the asset it carries, moving values between the
''' object and the form controls. PVFillForm loads the object into the controls and ends by
''' computing write-offs. PVFillObject copies the controls back, rebuilding each lookup object from
''' the selected combo Id. PVKlawisze sets which controls are editable from the AllowUpdate flag
''' captured in PVFillForm, recomputes write-offs through FillWartosci, and enables OK and Save only
''' when PVValidateForm passes. The supplier is picked in a non-modal dictionary window whose OK
''' event writes back into the asset, while the KST symbol is picked in a modal list.
''' </summary>
Public NotInheritable Class FrmDokumentSTOT

#Region "  P r i v a t e   M e m b e r s  "
    ''' <summary>
    ''' Declared WithEvents so the non-modal dictionary window can report its OK or close event to
    ''' FPozycjeSlownikow_PVFormEvent after PVButtonClick has already returned.
    ''' </summary>
    Private WithEvents FPozycjeSlownikow As frmPozycjeSlownikow

    ''' <summary>
    ''' Depreciation method last loaded by FillWartosci. It is reloaded from the database only when
    ''' the selected combo Id differs from its Id, so repeated recalculations on the same method
    ''' skip the Fill.
    ''' </summary>
    Private TmpMetodaAmortyzacji As CMetodaAmortyzacjiST
    Private TmpCzestotliwosc As CSrodekTrwaly.ECzestotliwosc = CSrodekTrwaly.ECzestotliwosc.Brak

    ''' <summary>
    ''' Copied from the document's AllowUpdate in PVFillForm and read by PVKlawisze. Until
    ''' PVFillForm runs it stays False, so the asset fields remain locked.
    ''' </summary>
    Private BAllowUpdate As Boolean = False

    ''' <summary>
    ''' Built in a field initializer, so ObjApp must already exist when the form is constructed.
    ''' </summary>
    Private ToolsSrodkiTrwale As New CToolsSrodkiTrwale(ObjApp)

#End Region ' P r i v a t e   M e m b e r s

#Region "   M e t h o d s  "
    Protected Overrides Sub PVFillForm()

        With DirectCast(Item, CDokumentST)

            Me.Text = .RodzajDokumentuST.Nazwa & " - " & .NrDokumentu

            BAllowUpdate = .AllowUpdate

            ' A document without a period gets the period that contains the current user's system
            ' date. It is stored on the object because PVValidateForm checks the document date
            ' against that period's MinDate and MaxDate.
            If IsNothing(.Okres) Then
                .Okres = New COkres(ObjApp.Db)
                .Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
            End If
            ObjApp.Okresy.FillCbo(CboOkres, New CListItem(.Okres.Id))

            DtDataDokumentu.Value = .DataDokumentu
            DtDataZdarzenia.Value = .DataZdarzenia
            TxtNrDokumentu.Text = .NrDokumentu

            TxtNazwa.Text = .SrodekTrwaly.Nazwa
            DtDataNabycia.Value = .SrodekTrwaly.DataNabycia
            ' Each lookup combo gets the full list. The CListItem built from the asset's current
            ' Id preselects that entry, and it is left out when the asset has no value.
            If Not IsNothing(.SrodekTrwaly.SposobNabycia) Then
                ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", New CListItem(.SrodekTrwaly.SposobNabycia.Id))
            Else
                ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa")
            End If
            TxtNrDokNabycia.Text = .SrodekTrwaly.NrDokNabycia
            DtDataPrzDoUzytk.Value = .SrodekTrwaly.DataPrzDoUzytk
            If Not IsNothing(.SrodekTrwaly.Dostawca) Then
                TxtDostawca.Text = .SrodekTrwaly.Dostawca.Nazwa
            Else
                TxtDostawca.Text = ""
            End If
            TxtNrInwentarzowy.Text = .SrodekTrwaly.NrInwentarzowy
            TxtSymbolKST.Text = .SrodekTrwaly.SymbolKST
            TxtNrFabryczny.Text = .SrodekTrwaly.NrFabryczny
            CSrodekTrwaly.FillCboRodzaj(CboRodzajST, .SrodekTrwaly.Rodzaj)
            If Not IsNothing(.SrodekTrwaly.PodgrupaST) Then
                ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", New CListItem(.SrodekTrwaly.PodgrupaST.Id))
            Else
                ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa")
            End If


            ' The document's own place of use takes priority. Otherwise the asset's place valid on
            ' the event date is used, so a new document starts from where the asset stood at that
            ' date.
            Dim LMiejscaUzytkowaniaST As CMiejsceUzytkowaniaST = .MiejsceUzytkowania
            If IsNothing(LMiejscaUzytkowaniaST) Then LMiejscaUzytkowaniaST = .SrodekTrwaly.MiejsceUzytkowania(.DataZdarzenia)
            If Not IsNothing(LMiejscaUzytkowaniaST) Then
                ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", New CListItem(LMiejscaUzytkowaniaST.Id))
            Else
                ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa")
            End If
            If Not IsNothing(.SrodekTrwaly.MetodaAmortyzacji) Then
                ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", New CListItem(.SrodekTrwaly.MetodaAmortyzacji.Id))
            Else
                ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa")
            End If
            ' The combo defaults to Miesiecznie when the asset has no frequency.
            If Not IsNothing(.SrodekTrwaly.Czestotliwosc) Then
                CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, .SrodekTrwaly.Czestotliwosc)
            Else
                CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
            End If
            ' The checkbox shows whether an accounting scheme is assigned. PVFillObject turns an
            ' unchecked box back into Nothing.
            ChkSchematKs.Checked = Not IsNothing(.SrodekTrwaly.SchematKs)
            If Not IsNothing(.SrodekTrwaly.SchematKs) Then
                ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa", New CListItem(.SrodekTrwaly.SchematKs.Id))
            Else
                ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa")
            End If

            DtDataRozpAmort.Value = .SrodekTrwaly.DataRozpAmort

            ' The pattern groups thousands with spaces and keeps two decimals, e.g. 1234567.5 is
            ' shown as 1 234 567.50.
            TxtWrPoczPod.Text = Format(.WrPoczPod, "### ### ##0.00")

            TxtStawkaKSTPodProc.Text = Format(.SrodekTrwaly.StawkaKSTPodProc, "0.00")

            TxtStawkaWsp.Text = Format(.SrodekTrwaly.StawkaWsp, "0.00")

            TxtStawkaPodProc.Text = Format(.SrodekTrwaly.StawkaPodProc, "0.00")

            ' Write-offs are not read from the object. They are recomputed from the displayed
            ' value, rates and selected method.
            FillWartosci()

        End With

    End Sub
    ''' <summary>
    ''' Each lookup is replaced by a new object filled from the selected combo's Id, so every combo
    ''' needs a selection. PVValidateForm demands this before OK and Save are enabled. The supplier
    ''' is not handled here because the dictionary event sets it directly on the asset.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        With DirectCast(Item, CDokumentST)

            .Okres = New COkres(ObjApp.Db)
            .Okres.Fill(DirectCast(CboOkres.SelectedItem, CListItem).Id)

            .DataDokumentu = DtDataDokumentu.Value
            .DataZdarzenia = DtDataZdarzenia.Value

            ' The content field is always overwritten with the document type's name.
            .Tresc = .RodzajDokumentuST.Nazwa

            .SrodekTrwaly.Nazwa = TxtNazwa.Text
            .SrodekTrwaly.DataNabycia = DtDataNabycia.Value.Date
            .SrodekTrwaly.SposobNabycia = New CSposobNabyciaST(ObjApp.Db)
            .SrodekTrwaly.SposobNabycia.Fill(DirectCast(CboSposobNabycia.SelectedItem, CListItem).Id)
            .SrodekTrwaly.NrDokNabycia = TxtNrDokNabycia.Text
            .SrodekTrwaly.DataPrzDoUzytk = DtDataPrzDoUzytk.Value.Date
            .SrodekTrwaly.NrInwentarzowy = TxtNrInwentarzowy.Text
            .SrodekTrwaly.SymbolKST = TxtSymbolKST.Text
            .SrodekTrwaly.NrFabryczny = TxtNrFabryczny.Text
            .SrodekTrwaly.Rodzaj = DirectCast(CboRodzajST.SelectedItem, CListItem).Id
            .SrodekTrwaly.PodgrupaST = New CPodgrupaST(ObjApp.Db)
            .SrodekTrwaly.PodgrupaST.Fill(DirectCast(CboPodgrupaST.SelectedItem, CListItem).Id)
            .MiejsceUzytkowania = New CMiejsceUzytkowaniaST(ObjApp.Db)
            .MiejsceUzytkowania.Fill(DirectCast(CboMiejsceUzytkowania.SelectedItem, CListItem).Id)
            .SrodekTrwaly.MetodaAmortyzacji = New CMetodaAmortyzacjiST(ObjApp.Db)
            .SrodekTrwaly.MetodaAmortyzacji.Fill(DirectCast(CboMetodaAmortyzacji.SelectedItem, CListItem).Id)
            .SrodekTrwaly.Czestotliwosc = DirectCast(CboCzestotliwosc.SelectedItem, CListItem).Id
            ' The amortisation start is stored as the first day of the chosen month, so any day in
            ' a month becomes day 1 of that month.
            .SrodekTrwaly.DataRozpAmort = Format(DtDataRozpAmort.Value.Date, "yyyy-MM-01")

            .WrPoczPod = PVToDecimal(TxtWrPoczPod.Text, 2)

            .SrodekTrwaly.StawkaKSTPodProc = PVToDecimal(TxtStawkaKSTPodProc.Text, 2)
            .SrodekTrwaly.StawkaWsp = PVToDecimal(TxtStawkaWsp.Text, 2)
            .SrodekTrwaly.StawkaPodProc = PVToDecimal(TxtStawkaPodProc.Text, 2)

            ' Clearing the checkbox removes the scheme from the asset, whatever the combo still
            ' shows.
            If ChkSchematKs.Checked Then
                .SrodekTrwaly.SchematKs = New CSchematKsST(ObjApp.Db)
                .SrodekTrwaly.SchematKs.Fill(DirectCast(CboSchematKs.SelectedItem, CListItem).Id)
            Else
                .SrodekTrwaly.SchematKs = Nothing
            End If

        End With
    End Sub
    ''' <summary>
    ''' Fills the read-only monthly and yearly write-off boxes. It needs a numeric value, factor and
    ''' KST rate plus a selected method and frequency; otherwise both boxes show 0. Depending on the
    ''' method's role it can overwrite the rate and factor boxes, which is why PVKlawisze calls it
    ''' before validating.
    ''' </summary>
    Private Sub FillWartosci()

        With DirectCast(Item, CDokumentST)

            If IsNumeric(TxtWrPoczPod.Text) And _
               IsNumeric(TxtStawkaWsp.Text) And _
               IsNumeric(TxtStawkaKSTPodProc.Text) And _
               Not IsNothing(CboMetodaAmortyzacji.SelectedItem) And _
               Not IsNothing(CboCzestotliwosc.SelectedItem) Then

                ' OrElse keeps the Id comparison from running while the cache is still empty.
                If IsNothing(TmpMetodaAmortyzacji) OrElse (DirectCast(CboMetodaAmortyzacji.SelectedItem, CListItem).Id <> TmpMetodaAmortyzacji.Id) Then
                    TmpMetodaAmortyzacji = New CMetodaAmortyzacjiST(ObjApp.Db)
                    TmpMetodaAmortyzacji.Fill(DirectCast(CboMetodaAmortyzacji.SelectedItem, CListItem).Id)
                End If

                Dim LWrPoczPod As Decimal = PVToDecimal(TxtWrPoczPod.Text, 2)
                Dim LStawkaKSTPodProc As Decimal = PVToDecimal(TxtStawkaKSTPodProc.Text, 2)
                Dim LStawkaWsp As Decimal = PVToDecimal(TxtStawkaWsp.Text, 2)

                ' For one-off depreciation the whole value is written off at once. The rate
                ' becomes 100, the factor 1, and monthly and yearly both equal the value; for
                ' example, 12 000 gives 12 000 for each. Methods other than one-off and linear
                ' zero the KST rate and write-offs and set the factor to 1, as PVValidateForm
                ' takes only a factor above 0.
                Select Case TmpMetodaAmortyzacji.Rola
                    Case CMetodaAmortyzacjiST.ERola.Jednorazowa

                        TxtStawkaPodProc.Text = "100"
                        TxtStawkaWsp.Text = "1"
                        TxtOdpisMiesieczny.Text = Format(LWrPoczPod, "")
                        TxtOdpisRoczny.Text = Format(LWrPoczPod, "")

                    Case CMetodaAmortyzacjiST.ERola.Liniowa

                        ' For the linear method, both amounts come from CSrodekTrwaly given the
                        ' value, KST rate, factor and role. This form only formats the results.
                        TxtOdpisMiesieczny.Text = Format(CSrodekTrwaly.WrOdpisMiesieczny(LWrPoczPod, LStawkaKSTPodProc, LStawkaWsp, TmpMetodaAmortyzacji.Rola), "### ### ##0.00")
                        TxtOdpisRoczny.Text = Format(CSrodekTrwaly.WrOdpisRoczny(LWrPoczPod, LStawkaKSTPodProc, LStawkaWsp, TmpMetodaAmortyzacji.Rola), "### ### ##0.00")

                    Case Else
                        TxtStawkaKSTPodProc.Text = "0"
                        TxtStawkaWsp.Text = "1"
                        TxtOdpisMiesieczny.Text = "0"
                        TxtOdpisRoczny.Text = "0"
                End Select
            Else
                TxtOdpisMiesieczny.Text = "0"
                TxtOdpisRoczny.Text = "0"
            End If

        End With
    End Sub

    ''' <summary>
    ''' Header fields (period, dates, number) are always locked, and the asset fields follow
    ''' BAllowUpdate. The initial value and amortisation start date are editable only for the BO and
    ''' OT document roles. The computed write-off boxes are never editable.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim LbValidation As Boolean

        With DirectCast(Item, CDokumentST)

            CboOkres.Enabled = False
            DtDataDokumentu.Enabled = False
            DtDataZdarzenia.Enabled = False
            TxtNrDokumentu.Enabled = False

            TxtNazwa.Enabled = BAllowUpdate
            DtDataNabycia.Enabled = BAllowUpdate
            CboSposobNabycia.Enabled = BAllowUpdate
            TxtNrDokNabycia.Enabled = BAllowUpdate
            DtDataPrzDoUzytk.Enabled = BAllowUpdate
            BtDostawca.Enabled = BAllowUpdate
            TxtNazwa.Enabled = BAllowUpdate
            TxtNrInwentarzowy.Enabled = BAllowUpdate
            TxtSymbolKST.Enabled = BAllowUpdate
            BtSymbolKST.Enabled = BAllowUpdate
            TxtNrFabryczny.Enabled = BAllowUpdate
            CboRodzajST.Enabled = BAllowUpdate
            CboPodgrupaST.Enabled = BAllowUpdate
            CboMiejsceUzytkowania.Enabled = BAllowUpdate
            CboMetodaAmortyzacji.Enabled = BAllowUpdate
            CboCzestotliwosc.Enabled = BAllowUpdate
            DtDataRozpAmort.Enabled = BAllowUpdate And (.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO Or .RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT)
            TxtStawkaKSTPodProc.Enabled = BAllowUpdate
            TxtStawkaWsp.Enabled = BAllowUpdate
            TxtStawkaPodProc.Enabled = BAllowUpdate
            TxtOdpisMiesieczny.Enabled = False
            TxtOdpisRoczny.Enabled = False
            ' An Id of 0 marks a document not yet saved, so a scheme can be assigned or changed
            ' only before the first save.
            ChkSchematKs.Enabled = (.Id = 0)
            CboSchematKs.Enabled = ChkSchematKs.Checked And (.Id = 0)

            TxtWrPoczPod.Enabled = BAllowUpdate And (.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO Or .RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT)

            ' The recalculation must come before validation because FillWartosci may rewrite the
            ' rate and factor boxes that PVValidateForm checks.
            FillWartosci()

            LbValidation = PVValidateForm().BResult
            BtOk.Enabled = LbValidation
            BtSave.Enabled = LbValidation

        End With
    End Sub
    ''' <summary>
    ''' Missing selections, wrong date order and out-of-range numbers return False at once. Blank
    ''' text fields only clear LbValidation, and checking goes on. Either way the result is False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        With DirectCast(Item, CDokumentST)

            Dim LbValidation As Boolean = True

            If IsNothing(CboOkres.SelectedItem) Then Return New CRet(False)
            ' The document date must fall within the selected period, bounds included.
            If DtDataDokumentu.Value.Date < .Okres.MinDate Or DtDataDokumentu.Value.Date > .Okres.MaxDate Then Return New CRet(False)
            If DtDataZdarzenia.Value.Date > DtDataDokumentu.Value.Date Then Return New CRet(False)

            If Trim(TxtNazwa.Text) = "" Then LbValidation = False
            ' Together with the earlier check, dates must run acquisition ≤ event ≤ document.
            If DtDataNabycia.Value.Date > DtDataZdarzenia.Value.Date Then Return New CRet(False)
            If IsNothing(CboSposobNabycia.SelectedItem) Then Return New CRet(False)
            If Trim(TxtNrDokNabycia.Text) = "" Then LbValidation = False
            ' The supplier is checked on the object rather than the text box, because only the
            ' dictionary's OK event assigns it.
            If IsNothing(.SrodekTrwaly.Dostawca) Then Return New CRet(False)
            If Trim(TxtNazwa.Text) = "" Then LbValidation = False
            If Trim(TxtNrInwentarzowy.Text) = "" Then LbValidation = False
            If Trim(TxtSymbolKST.Text) = "" Then LbValidation = False
            If Trim(TxtNrFabryczny.Text) = "" Then LbValidation = False
            If Not IsNothing(CboRodzajST.SelectedItem) Then
                If DirectCast(CboRodzajST.SelectedItem, CListItem).Id = 1 And Trim(TxtSymbolKST.Text) = "" Then LbValidation = False
            Else
                Return New CRet(False)
            End If
            If IsNothing(CboPodgrupaST.SelectedItem) Then Return New CRet(False)
            If IsNothing(CboMiejsceUzytkowania.SelectedItem) Then Return New CRet(False)
            If IsNothing(CboMetodaAmortyzacji.SelectedItem) Then Return New CRet(False)
            If IsNothing(CboCzestotliwosc.SelectedItem) Then Return New CRet(False)
            ' Amortisation may not start before the event date. For a BO document it also may not
            ' start after the document date.
            If DtDataRozpAmort.Value < DtDataZdarzenia.Value Then Return New CRet(False)

            If .RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO And DtDataRozpAmort.Value > DtDataDokumentu.Value Then Return New CRet(False)
            If Not IsNumeric(TxtWrPoczPod.Text) Then Return New CRet(False)
            If PVToDecimal(TxtWrPoczPod.Text, 2) < 0 Then Return New CRet(False)
            If Not IsNumeric(TxtStawkaKSTPodProc.Text) Then Return New CRet(False)
            If PVToDecimal(TxtStawkaKSTPodProc.Text, 2) < 0 Or PVToDecimal(TxtStawkaKSTPodProc.Text, 2) > 100 Then Return New CRet(False)
            If Not IsNumeric(TxtStawkaWsp.Text) Then Return New CRet(False)
            ' The factor must be above 0 and at most 3, e.g. 2 passes and 0 or 3.5 fail. The KST
            ' rate must lie between 0 and 100, and the value must not be negative.
            If PVToDecimal(TxtStawkaWsp.Text, 2) <= 0 Or PVToDecimal(TxtStawkaWsp.Text, 2) > 3 Then Return New CRet(False)
            If Not IsNumeric(TxtWrPoczPod.Text) Then Return New CRet(False)
            If ChkSchematKs.Checked And IsNothing(CboSchematKs.SelectedItem) Then LbValidation = False

            Return New CRet(LbValidation)

        End With
    End Function

    ''' <summary>
    ''' DOSTAWCA opens the contractor dictionary non-modally, disposing any earlier instance first
    ''' so only one is open. Its choice arrives later through the event handler. SYMBOLKST shows a
    ''' modal list preselected with the current symbol, and OK copies the chosen item into the box.
    ''' Other tags go to the base form.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        With DirectCast(Item, CDokumentST)

            Dim LRet As New CRet

            Select Case lStrTag
                Case "DOSTAWCA"
                    If Not IsNothing(FPozycjeSlownikow) Then FPozycjeSlownikow.Dispose()
                    FPozycjeSlownikow = New frmPozycjeSlownikow
                    FPozycjeSlownikow.TypSlownika = CSlownik.eTypSlownika.Kontrahenci
                    FPozycjeSlownikow.PVFillForm()
                    FPozycjeSlownikow.Show()

                Case "SYMBOLKST"

                    Dim LCollection As Specialized.NameValueCollection = ToolsSrodkiTrwale.SymboleKST
                    Dim LFrmNameValueList As New FrmNameValueList

                    LFrmNameValueList.PVSetCollection(LCollection)

                    LFrmNameValueList.PVSetItem(TxtSymbolKST.Text)

                    If LFrmNameValueList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        TxtSymbolKST.Text = LFrmNameValueList.Item
                    End If

                    LFrmNameValueList.Close()
                    LFrmNameValueList.Dispose()

                Case Else
                    Return MyBase.PVButtonClick(lStrTag)
            End Select

            Return LRet

        End With
    End Function
    ''' <summary>
    ''' OK stores the chosen contractor as the asset's supplier and shows its name. Close disposes
    ''' the window and clears the field, so the next DOSTAWCA click builds a fresh one.
    ''' </summary>
    Private Sub FPozycjeSlownikow_PVFormEvent(sender As Object, e As CFormEvent) Handles FPozycjeSlownikow.PVFormEvent
        With DirectCast(Item, CDokumentST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    .SrodekTrwaly.Dostawca = e.Item
                    TxtDostawca.Text = .SrodekTrwaly.Dostawca.Nazwa
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    FPozycjeSlownikow.Dispose()
                    FPozycjeSlownikow = Nothing
            End Select
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Any date picked in the amortisation start picker snaps to day 1 of its month before the base
    ''' handler runs. Setting Value raises the event again, but that nested call assigns the same
    ''' date, so it stops there.
    ''' </summary>
    Protected Overrides Sub PVOnDateTimePickerValueChanged(sender As Object, e As EventArgs)
        If sender Is DtDataRozpAmort Then
            DtDataRozpAmort.Value = New Date(DtDataRozpAmort.Value.Year, DtDataRozpAmort.Value.Month, 1)
        End If
        MyBase.PVOnDateTimePickerValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Leaving either the KST rate box or the factor box may fill in the resulting rate.
    ''' </summary>
    Private Sub TxtStawkaKSTPodProc_LostFocus(sender As Object, e As EventArgs) Handles TxtStawkaKSTPodProc.LostFocus
        FillStawka()
    End Sub

    Private Sub TxtStawkaWsp_LostFocus(sender As Object, e As EventArgs) Handles TxtStawkaWsp.LostFocus
        FillStawka()
    End Sub
    ''' <summary>
    ''' Fills the final rate only when it is non-numeric or zero, as KST rate times factor; e.g. 10
    ''' and 2 give 20.00. A non-zero rate already present is kept, even when the KST rate or factor
    ''' change later.
    ''' </summary>
    Private Sub FillStawka()
        If IsNumeric(TxtStawkaKSTPodProc.Text) And IsNumeric(TxtStawkaWsp.Text) Then

            If Not IsNumeric(TxtStawkaPodProc.Text) OrElse PVToDecimal(TxtStawkaPodProc.Text, 2) = 0 Then
                TxtStawkaPodProc.Text = Format(PVToDecimal(TxtStawkaKSTPodProc.Text, 2) * PVToDecimal(TxtStawkaWsp.Text, 2), "0.00")
            End If

        End If
    End Sub

End Class
