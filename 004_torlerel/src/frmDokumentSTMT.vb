''' <summary>
''' Shows one fixed-asset document in a form where nearly every field is read-only. PVFillForm
''' copies the document and its asset into the controls and records whether the document may be
''' updated. PVKlawisze then uses that flag to enable only the initial value box and the CIT
''' checkbox, and runs PVValidateForm to enable OK and Save. PVFillObject writes the period, dates,
''' content text, value and flag back onto the same Item. PVFillForm must run before PVKlawisze,
''' because the update flag stays False until it does.
''' </summary>
Public NotInheritable Class FrmDokumentSTMT

    ''' <summary>
    ''' Set only in PVFillForm from the document's AllowUpdate; until then PVKlawisze leaves the
    ''' value and checkbox disabled.
    ''' </summary>
    Private BAllowUpdate As Boolean = False

#Region "Methods"
    Protected Overrides Sub PVFillForm()

        Dim objDok As CDokumentST = Item

        Me.Text = objDok.RodzajDokumentuST.Nazwa & " - " & objDok.NrDokumentu

        'sprawdzenie możliwości update dokumentu
        BAllowUpdate = objDok.AllowUpdate

        ' A document without a period gets the one holding the user's system date, and this is set
        ' on the document itself, so CboOkres and the date-range check in PVValidateForm always
        ' find a period.
        If IsNothing(objDok.Okres) Then
            objDok.Okres = New COkres(ObjApp.Db)
            objDok.Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
        End If

        ObjApp.Okresy.FillCbo(Me.CboOkres, New CListItem(objDok.Okres.Id))
        Me.DtDataDokumentu.Value = objDok.DataDokumentu
        Me.DtDataZdarzenia.Value = objDok.DataZdarzenia
        Me.TxtNrDokumentu.Text = objDok.NrDokumentu
        Me.TxtNazwa.Text = objDok.SrodekTrwaly.Nazwa
        Me.DtDataNabycia.Value = objDok.SrodekTrwaly.DataNabycia
        ' Each lookup combo is filled from its table either way; the current Id is passed only
        ' when the related object exists, since reading Id from Nothing would fail.
        If Not IsNothing(objDok.SrodekTrwaly.SposobNabycia) Then
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, _
                                            "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", _
                                            New CListItem(objDok.SrodekTrwaly.SposobNabycia.Id))
        Else
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, _
                                            "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa")
        End If
        Me.TxtNrDokNabycia.Text = objDok.SrodekTrwaly.NrDokNabycia
        Me.DtDataPrzDoUzytk.Value = objDok.SrodekTrwaly.DataPrzDoUzytk
        'Dostawca
        If Not IsNothing(objDok.SrodekTrwaly.Dostawca) Then
            Me.TxtDostawca.Text = objDok.SrodekTrwaly.Dostawca.Nazwa
        Else
            Me.TxtDostawca.Text = ""
        End If
        Me.TxtNrInwentarzowy.Text = objDok.SrodekTrwaly.NrInwentarzowy
        Me.TxtSymbolKST.Text = objDok.SrodekTrwaly.SymbolKST
        Me.TxtNrFabryczny.Text = objDok.SrodekTrwaly.NrFabryczny
        CSrodekTrwaly.FillCboRodzaj(Me.CboRodzajST, objDok.SrodekTrwaly.Rodzaj)
        If Not IsNothing(objDok.SrodekTrwaly.PodgrupaST) Then
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, _
                                            "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", _
                                             New CListItem(objDok.SrodekTrwaly.PodgrupaST.Id))
        Else
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, _
                                            "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa")
        End If
        'Miejsce użytkowania
        Dim objMiejsce As CMiejsceUzytkowaniaST = objDok.MiejsceUzytkowania
        ' The document's own place of use wins; without one, the asset's place on the event date
        ' is used, and if that is also missing the combo is filled with no Id passed.
        If IsNothing(objMiejsce) Then
            objMiejsce = objDok.SrodekTrwaly.MiejsceUzytkowania(objDok.DataZdarzenia)
        End If
        If Not IsNothing(objMiejsce) Then
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, _
                                            "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", _
                                            New CListItem(objMiejsce.Id))
        Else
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, _
                                            "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa")
        End If
        'Metoda amortyzacji
        If Not IsNothing(objDok.SrodekTrwaly.MetodaAmortyzacji) Then
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, _
                                            "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", _
                                            New CListItem(objDok.SrodekTrwaly.MetodaAmortyzacji.Id))
        Else
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, _
                                            "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa")
        End If
        'Częstotliwość
        If Not IsNothing(objDok.SrodekTrwaly.Czestotliwosc) Then
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, objDok.SrodekTrwaly.Czestotliwosc)
        Else
            ' When the asset has no frequency, Miesiecznie is passed as the default.
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
        End If
        'data rozpoczęcia amortyzacji
        Me.DtDataRozpAmort.Value = objDok.SrodekTrwaly.DataRozpAmort

        ' The pattern groups thousands with spaces and keeps two decimals, so 1234567.5 is shown
        ' as "1 234 567.50", with the current culture's decimal sign.
        Me.TxtWrPoczPodWrAkt.Text = Format(objDok.WrPoczPodWrAkt, "### ### ##0.00")

        ' Any value other than Yes leaves the box unchecked.
        If objDok.WrPod_Art_15_Ust_5_CIT = CApp.YesNo.Yes Then
            ChkWrPod_Art_15_Ust_5_CIT.Checked = True
        Else
            ChkWrPod_Art_15_Ust_5_CIT.Checked = False
        End If


    End Sub
    ''' <summary>
    ''' Asset fields are never written back, only document fields. The period is rebuilt from the
    ''' selected combo item, replacing the document's current COkres object. The cast assumes a
    ''' CListItem is selected, and PVValidateForm fails when nothing is selected.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim objDokST As CDokumentST = Item

        objDokST.Okres = New COkres(ObjApp.Db)
        objDokST.Okres.Fill(CType(Me.CboOkres.SelectedItem, CListItem).Id)

        objDokST.DataDokumentu = Me.DtDataDokumentu.Value
        objDokST.DataZdarzenia = Me.DtDataZdarzenia.Value
        ' Tresc is reset to the document type's name on every save, replacing any earlier text.
        objDokST.Tresc = objDokST.RodzajDokumentuST.Nazwa
        objDokST.WrPoczPodWrAkt = PVToDecimal(TxtWrPoczPodWrAkt.Text, 2)

        ' Maps the checkbox back to CApp.YesNo, the reverse of the mapping in PVFillForm.
        If ChkWrPod_Art_15_Ust_5_CIT.Checked Then
            objDokST.WrPod_Art_15_Ust_5_CIT = CApp.YesNo.Yes
        Else
            objDokST.WrPod_Art_15_Ust_5_CIT = CApp.YesNo.No
        End If


    End Sub
    Protected Overrides Sub PVKlawisze()

        Dim objDok As CDokumentST = Item

        CboOkres.Enabled = False
        DtDataDokumentu.Enabled = False
        DtDataZdarzenia.Enabled = False
        TxtNrDokumentu.Enabled = False
        TxtNazwa.Enabled = False
        DtDataNabycia.Enabled = False
        CboSposobNabycia.Enabled = False
        TxtNrDokNabycia.Enabled = False
        DtDataPrzDoUzytk.Enabled = False
        TxtNazwa.Enabled = False
        TxtNrInwentarzowy.Enabled = False
        TxtSymbolKST.Enabled = False
        TxtNrFabryczny.Enabled = False
        CboRodzajST.Enabled = False
        CboPodgrupaST.Enabled = False
        CboMiejsceUzytkowania.Enabled = False
        CboMetodaAmortyzacji.Enabled = False
        CboCzestotliwosc.Enabled = False
        DtDataRozpAmort.Enabled = False
        TxtWrPoczPodWrAkt.Enabled = BAllowUpdate
        ChkWrPod_Art_15_Ust_5_CIT.Enabled = BAllowUpdate


        ' The buttons reflect the form's validity only at the moment this runs.
        Dim bResult As Boolean = PVValidateForm().BResult
        BtOk.Enabled = bResult
        BtSave.Enabled = bResult

    End Sub
    ''' <summary>
    ''' The first three checks return failure at once; the name and value checks only clear bOk. The
    ''' document date is tested against the Item's period, not the combo selection. With a period
    ''' from 1 to 31 March, a document dated 1 April fails. Only the Date parts are compared, so
    ''' times are ignored.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim objDok As CDokumentST = Item

        Dim bOk As Boolean = True

        If IsNothing(Me.CboOkres.SelectedItem) Then Return New CRet(False)
        If Not ((DtDataDokumentu.Value.Date >= objDok.Okres.MinDate) And _
                (DtDataDokumentu.Value.Date <= objDok.Okres.MaxDate)) Then Return New CRet(False)
        ' The event date may equal the document date but not follow it.
        If DtDataZdarzenia.Value.Date > DtDataDokumentu.Value.Date Then Return New CRet(False)

        If Trim(TxtNazwa.Text) = "" Then bOk = False
        ' A blank or non-numeric value blocks saving even when the value box is disabled.
        If Not IsNumeric(TxtWrPoczPodWrAkt.Text) Then bOk = False

        Return New CRet(bOk)
    End Function
#End Region


End Class
