''' <summary>
''' A form that shows one CDokumentST together with its SrodekTrwaly, mostly read-only, and writes
''' back only the period, dates, Tresc and PrzyczynaLikwidacji. PVFillForm loads every control from
''' Item, filling lookup combos with a preselected Id when the reference is set. PVKlawisze disables
''' all those controls except TxtTresc and CboPrzyczynaLikwidacji, then enables BtOk and BtSave only
''' when PVValidateForm passes. PVFillObject copies the edited values back into the same Item.
''' </summary>
Public NotInheritable Class FrmDokumentSTLT

    Protected Overrides Sub PVFillForm()
        Dim Dk As CDokumentST
        Dim MU As CMiejsceUzytkowaniaST

        Dk = Item
        Me.Text = Dk.RodzajDokumentuST.Nazwa & " - " & Dk.NrDokumentu

        ' A document without a period gets the one containing the user's configured system date,
        ' assigned to Item itself, so later validation has Dk.Okres bounds to compare against.
        If IsNothing(Dk.Okres) Then
            Dk.Okres = New COkres(ObjApp.Db)
            Dk.Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
        End If

        ' Fills the period combo and preselects the item whose Id matches the document's period.
        ObjApp.Okresy.FillCbo(CboOkres, New CListItem(Dk.Okres.Id))
        DtDataDokumentu.Value = Dk.DataDokumentu
        DtDataZdarzenia.Value = Dk.DataZdarzenia
        TxtNrDokumentu.Text = Dk.NrDokumentu
        TxtTresc.Text = Dk.Tresc

        TxtNazwa.Text = Dk.SrodekTrwaly.Nazwa
        DtDataNabycia.Value = Dk.SrodekTrwaly.DataNabycia
        ' Each optional lookup is filled with a preselection only when the reference exists;
        ' otherwise the combo is filled without one.
        If Not IsNothing(Dk.SrodekTrwaly.SposobNabycia) Then
            ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa",
                              New CListItem(Dk.SrodekTrwaly.SposobNabycia.Id))
        Else
            ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa")
        End If
        TxtNrDokNabycia.Text = Dk.SrodekTrwaly.NrDokNabycia
        DtDataPrzDoUzytk.Value = Dk.SrodekTrwaly.DataPrzDoUzytk
        If Not IsNothing(Dk.SrodekTrwaly.Dostawca) Then
            TxtDostawca.Text = Dk.SrodekTrwaly.Dostawca.Nazwa
        Else
            TxtDostawca.Text = ""
        End If
        TxtNrInwentarzowy.Text = Dk.SrodekTrwaly.NrInwentarzowy
        TxtSymbolKST.Text = Dk.SrodekTrwaly.SymbolKST
        TxtNrFabryczny.Text = Dk.SrodekTrwaly.NrFabryczny
        CSrodekTrwaly.FillCboRodzaj(CboRodzajST, Dk.SrodekTrwaly.Rodzaj)
        If Not IsNothing(Dk.SrodekTrwaly.PodgrupaST) Then
            ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa",
                              New CListItem(Dk.SrodekTrwaly.PodgrupaST.Id))
        Else
            ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa")
        End If
        MU = Dk.MiejsceUzytkowania
        ' With no place of use stored on the document, the asset's place of use as of
        ' ObjApp.DataSystemowa is shown instead.
        If IsNothing(MU) Then MU = Dk.SrodekTrwaly.MiejsceUzytkowania(ObjApp.DataSystemowa)
        If Not IsNothing(MU) Then
            ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa",
                              New CListItem(MU.Id))
        Else
            ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa")
        End If
        If Not IsNothing(Dk.SrodekTrwaly.MetodaAmortyzacji) Then
            ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa",
                              New CListItem(Dk.SrodekTrwaly.MetodaAmortyzacji.Id))
        Else
            ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa")
        End If
        If Not IsNothing(Dk.SrodekTrwaly.Czestotliwosc) Then
            ' A missing Czestotliwosc is shown as Miesiecznie.
            CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, Dk.SrodekTrwaly.Czestotliwosc)
        Else
            CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
        End If
        DtDataRozpAmort.Value = Dk.SrodekTrwaly.DataRozpAmort
        ' "0" shows the rate as a whole number, while "0.00" shows the coefficient to two
        ' decimals.
        TxtStawka.Text = Format(Dk.SrodekTrwaly.StawkaKSTPodProc, "0")
        TxtWspolczynnik.Text = Format(Dk.SrodekTrwaly.StawkaWsp, "0.00")
        LblKwota.Text = "Wartość początkowa"
        ' The initial value is taken as of the document date, and spaces group the digits:
        ' 1234567.5 shows as "1 234 567.50".
        TxtWrPoczatkowa.Text = Format(Dk.SrodekTrwaly.WrPoczatkowaPod(Dk.DataDokumentu), "### ### ##0.00")
        If Not IsNothing(Dk.PrzyczynaLikwidacji) Then
            ObjApp.FillAnyCbo(CboPrzyczynaLikwidacji,
                              "SELECT Id, Nazwa FROM tbPrzyczynyLikwidacjiST ORDER BY Sort, Nazwa",
                              New CListItem(Dk.PrzyczynaLikwidacji.Id))
        Else
            ObjApp.FillAnyCbo(CboPrzyczynaLikwidacji,
                              "SELECT Id, Nazwa FROM tbPrzyczynyLikwidacjiST ORDER BY Sort, Nazwa")
        End If
        ' Holds the value as of the document date; PVValidateForm rejects the form when this text
        ' is not numeric.
        TxtWrInwentarzowa.Text = Format(Dk.SrodekTrwaly.WrPodAktualna(Dk.DataDokumentu), "### ### ##0.00")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Dk As CDokumentST

        Dk = Item
        ' The period is always rebuilt from the selected combo item, so a selection must exist;
        ' PVValidateForm fails without one, and PVKlawisze then keeps BtOk and BtSave disabled.
        Dk.Okres = New COkres(ObjApp.Db)
        Dk.Okres.Fill(CType(CboOkres.SelectedItem, CListItem).Id)
        Dk.DataDokumentu = DtDataDokumentu.Value
        Dk.DataZdarzenia = DtDataZdarzenia.Value
        ' Clearing the combo selection removes the document's PrzyczynaLikwidacji.
        If IsNothing(CboPrzyczynaLikwidacji.SelectedItem) Then
            Dk.PrzyczynaLikwidacji = Nothing
        Else
            Dk.PrzyczynaLikwidacji = New CPrzyczynaLikwidacjiST(ObjApp.Db)
            Dk.PrzyczynaLikwidacji.Fill(CType(CboPrzyczynaLikwidacji.SelectedItem, CListItem).Id)
        End If
        Dk.Tresc = TxtTresc.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim BOk As Boolean
        Dim Dk As CDokumentST

        Dk = Item

        CboOkres.Enabled = False
        DtDataDokumentu.Enabled = False
        DtDataZdarzenia.Enabled = False
        TxtNrDokumentu.Enabled = False

        TxtNazwa.Enabled = False
        DtDataNabycia.Enabled = False
        CboSposobNabycia.Enabled = False
        TxtNrDokNabycia.Enabled = False
        DtDataPrzDoUzytk.Enabled = False
        TxtDostawca.Enabled = False
        TxtNrInwentarzowy.Enabled = False
        TxtSymbolKST.Enabled = False
        TxtNrFabryczny.Enabled = False
        CboRodzajST.Enabled = False
        CboPodgrupaST.Enabled = False
        CboMiejsceUzytkowania.Enabled = False
        CboMetodaAmortyzacji.Enabled = False
        CboCzestotliwosc.Enabled = False
        DtDataRozpAmort.Enabled = False
        TxtStawka.Enabled = False
        TxtWspolczynnik.Enabled = False
        TxtWrPoczatkowa.Enabled = False
        TxtWrInwentarzowa.Enabled = False

        ' Save and OK follow the validation result each time key states are refreshed.
        BOk = PVValidateForm().BResult
        BtOk.Enabled = BOk
        BtSave.Enabled = BOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Dk As CDokumentST
        Dim BResult As Boolean

        Dk = Item
        BResult = True

        ' Period and date checks return at once; field checks below only clear BResult.
        If IsNothing(CboOkres.SelectedItem) Then Return New CRet(False)
        ' The bounds come from Dk.Okres, the period stored on Item, not the one currently selected
        ' in the combo. Until PVFillObject runs, a changed selection does not move the allowed
        ' range.
        If Not (DtDataDokumentu.Value.Date >= Dk.Okres.MinDate And DtDataDokumentu.Value.Date <= Dk.Okres.MaxDate) Then
            Return New CRet(False)
        End If
        ' An event date equal to the document date passes; a later one fails.
        If DtDataZdarzenia.Value.Date > DtDataDokumentu.Value.Date Then Return New CRet(False)

        If Trim(TxtNazwa.Text) = "" Then BResult = False
        If Trim(TxtTresc.Text) = "" Then BResult = False
        If Not IsNumeric(TxtWrInwentarzowa.Text) Then BResult = False

        Return New CRet(BResult)
    End Function

End Class
