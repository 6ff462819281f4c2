''' <summary>
''' Shows a fixed-asset document with its asset details. Only the amortization base value can be
''' edited, and only when the document allows updates. PVFillForm loads the document and its asset
''' into the controls and stores the document's AllowUpdate result in BAllowUpdate. PVKlawisze reads
''' that flag to unlock TxtWrAmortPod, so it relies on PVFillForm having run first. PVValidateForm
''' decides whether OK and Save are enabled, and PVFillObject writes the period, the dates, the
''' content and the value back to the document.
''' </summary>
Public NotInheritable Class FrmDokumentSTAM

    Inherits frmBaseDbItem

    ''' <summary>
    ''' Set only in PVFillForm and read in PVKlawisze; while it keeps its False default, the value
    ''' box stays locked.
    ''' </summary>
    Private BAllowUpdate As Boolean = False

    Protected Overrides Sub PVFillForm()
        Dim o_dokument_st As CDokumentST = Item

        Text = o_dokument_st.RodzajDokumentuST.Nazwa & " - " & o_dokument_st.NrDokumentu

        BAllowUpdate = o_dokument_st.AllowUpdate()

        Dim o_miejsce_uzytkowania As CMiejsceUzytkowaniaST

        ' A document without a period gets the period that contains the current user's system
        ' date, so the period combo and the date check in PVValidateForm have a period to use.
        If IsNothing(o_dokument_st.Okres) Then
            o_dokument_st.Okres = New COkres(ObjApp.Db)
            o_dokument_st.Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
        End If
        ObjApp.Okresy.FillCbo(CboOkres, New CListItem(o_dokument_st.Okres.Id), Nothing)
        DtDataDokumentu.Value = o_dokument_st.DataDokumentu
        DtDataZdarzenia.Value = o_dokument_st.DataZdarzenia
        TxtNrDokumentu.Text = o_dokument_st.NrDokumentu

        TxtNazwa.Text = o_dokument_st.SrodekTrwaly.Nazwa
        DtDataNabycia.Value = o_dokument_st.SrodekTrwaly.DataNabycia

        ' Both branches use the same query; passing Nothing instead of a CListItem only leaves the
        ' combo without a preselected entry.
        If Not IsNothing(o_dokument_st.SrodekTrwaly.SposobNabycia) Then
            ObjApp.FillAnyCbo(CboSposobNabycia, _
                "SELECT Id, Nazwa" & " FROM tbSposobyNabyciaST" & " ORDER BY Sort, Nazwa", _
                New CListItem(o_dokument_st.SrodekTrwaly.SposobNabycia.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboSposobNabycia, _
                "SELECT Id, Nazwa" & " FROM tbSposobyNabyciaST" & " ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        TxtNrDokNabycia.Text = o_dokument_st.SrodekTrwaly.NrDokNabycia
        DtDataPrzDoUzytk.Value = o_dokument_st.SrodekTrwaly.DataPrzDoUzytk
        If Not IsNothing(o_dokument_st.SrodekTrwaly.Dostawca) Then
            TxtDostawca.Text = o_dokument_st.SrodekTrwaly.Dostawca.Nazwa
        Else
            TxtDostawca.Text = ""
        End If

        TxtNrInwentarzowy.Text = o_dokument_st.SrodekTrwaly.NrInwentarzowy
        TxtSymbolKST.Text = o_dokument_st.SrodekTrwaly.SymbolKST
        TxtNrFabryczny.Text = o_dokument_st.SrodekTrwaly.NrFabryczny
        CSrodekTrwaly.FillCboRodzaj(CboRodzajST, o_dokument_st.SrodekTrwaly.Rodzaj)
        If Not IsNothing(o_dokument_st.SrodekTrwaly.PodgrupaST) Then
            ObjApp.FillAnyCbo(CboPodgrupaST, _
                "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa" & _
                " FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST" & _
                " ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", _
                New CListItem(o_dokument_st.SrodekTrwaly.PodgrupaST.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboPodgrupaST, _
                "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa" & _
                " FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST" & _
                " ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", Nothing, Nothing)
        End If

        ' The document's own location wins; otherwise the asset's location as of the event date is
        ' shown.
        o_miejsce_uzytkowania = o_dokument_st.MiejsceUzytkowania

        If IsNothing(o_miejsce_uzytkowania) Then
            o_miejsce_uzytkowania = o_dokument_st.SrodekTrwaly.MiejsceUzytkowania(o_dokument_st.DataZdarzenia)
        End If

        If Not IsNothing(o_miejsce_uzytkowania) Then
            ObjApp.FillAnyCbo(CboMiejsceUzytkowania, _
                "SELECT Id, Nazwa" & " FROM tbMiejscaUzytkowaniaST" & " ORDER BY Sort, Nazwa", _
                New CListItem(o_miejsce_uzytkowania.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboMiejsceUzytkowania, _
                "SELECT Id, Nazwa" & " FROM tbMiejscaUzytkowaniaST" & " ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        If Not IsNothing(o_dokument_st.SrodekTrwaly.MetodaAmortyzacji) Then
            ObjApp.FillAnyCbo(CboMetodaAmortyzacji, _
                "SELECT Id, Nazwa" & " FROM tbMetodyAmortyzacjiST" & " ORDER BY Sort, Nazwa", _
                New CListItem(o_dokument_st.SrodekTrwaly.MetodaAmortyzacji.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboMetodaAmortyzacji, _
                "SELECT Id, Nazwa" & " FROM tbMetodyAmortyzacjiST" & " ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ' An asset with no frequency is shown as monthly.
        If Not IsNothing(o_dokument_st.SrodekTrwaly.Czestotliwosc) Then
            CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, o_dokument_st.SrodekTrwaly.Czestotliwosc)
        Else
            CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
        End If

        DtDataRozpAmort.Value = o_dokument_st.SrodekTrwaly.DataRozpAmort
        ' The "0" format shows the rate without decimal places.
        TxtStawkaPodProc.Text = Format(o_dokument_st.SrodekTrwaly.StawkaPodProc, "0")

        TxtWrAmortPod.Text = Format(o_dokument_st.WrAmortPod, "### ### ##0.00")

    End Sub

    ''' <summary>
    ''' Only the period, the dates, the content and the value go back to the document; the asset
    ''' fields here are display-only.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim o_dokument_st As CDokumentST = Item

        ' A new period object is filled from the selected item's Id; this cast needs a selection,
        ' which PVValidateForm requires before OK or Save can be enabled.
        o_dokument_st.Okres = New COkres(ObjApp.Db)
        o_dokument_st.Okres.Fill(CType(CboOkres.SelectedItem, CListItem).Id)
        o_dokument_st.DataDokumentu = DtDataDokumentu.Value
        o_dokument_st.DataZdarzenia = DtDataZdarzenia.Value
        ' The content is always overwritten with the document type's name.
        o_dokument_st.Tresc = o_dokument_st.RodzajDokumentuST.Nazwa

        o_dokument_st.WrAmortPod = PVToDecimal(TxtWrAmortPod.Text, 2)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim b_valid As Boolean
        Dim o_dokument_st As CDokumentST = Item

        ' Every field is locked on each call, whatever the document's state.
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
        TxtStawkaPodProc.Enabled = False
        TxtStawkaPodProc.Enabled = False

        ' The value box is the only control that can become editable.
        TxtWrAmortPod.Enabled = BAllowUpdate

        ' OK and Save are enabled or disabled together from the same validation result.
        b_valid = PVValidateForm().BResult
        BtOk.Enabled = b_valid
        BtSave.Enabled = b_valid

    End Sub

    ''' <summary>
    ''' The first three checks return False at once; the remaining checks all run and are combined
    ''' in b_ret.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim o_dokument_st As CDokumentST = Item
        Dim b_ret As Boolean = True

        If IsNothing(CboOkres.SelectedItem) Then
            Return New CRet(False)
        ElseIf Not (DtDataDokumentu.Value.Date >= o_dokument_st.Okres.MinDate() And _
            DtDataDokumentu.Value.Date <= o_dokument_st.Okres.MaxDate()) Then
            Return New CRet(False)
        ElseIf DtDataZdarzenia.Value.Date > DtDataDokumentu.Value.Date Then
            Return New CRet(False)
        Else
            If Trim(TxtNazwa.Text) = "" Then
                b_ret = False
            End If
            If IsNumeric(TxtWrAmortPod.Text) Then
                ' A numeric text that rounds to zero at two decimals, such as "0.001", is
                ' rejected; negative values are not rejected here.
                If PVToDecimal(TxtWrAmortPod.Text, 2) = 0 Then
                    b_ret = False
                End If
            Else
                b_ret = False
            End If
            Return New CRet(b_ret)
        End If
    End Function
End Class
