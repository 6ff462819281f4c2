''' <summary>
''' Form for viewing a CDokumentST document where, of the fields it fills, only the place of use can
''' be edited. PVFillForm copies the document and its CSrodekTrwaly into the controls and preselects
''' each lookup combo by id. PVKlawisze locks every other control and enables OK and Save only when
''' PVValidateForm passes. PVFillObject writes the period, both dates, the place of use and Tresc
''' back to the item. PVFillForm must run before validation, because validation reads ObjPT.Okres,
''' which PVFillForm sets when it is missing.
''' </summary>
Public NotInheritable Class FrmDokumentSTPT
    Inherits frmBaseDbItem

#Region "Deklaracje zmiennych"
    Private BAllowUpdate As Boolean = False
#End Region

#Region "Wypełnienie formy"

    Protected Overloads Overrides Sub PVFillForm()
        Dim ObjPT As CDokumentST = Me.Item

        Me.Text = ObjPT.RodzajDokumentuST.Nazwa & " - " & ObjPT.NrDokumentu
        ' Copied from the item here; no other shown method reads it.
        Me.BAllowUpdate = ObjPT.AllowUpdate

        ' A document without a period gets the period containing the current user's system date,
        ' so the combo has a selection and PVValidateForm has date bounds to check.
        If IsNothing(ObjPT.Okres) Then
            ObjPT.Okres = New COkres(ObjApp.Db)
            ObjPT.Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
        End If
        ObjApp.Okresy.FillCbo(Me.CboOkres, New CListItem(ObjPT.Okres.Id), Nothing)

        Me.DtDataDokumentu.Value = ObjPT.DataDokumentu
        Me.DtDataZdarzenia.Value = ObjPT.DataZdarzenia

        Me.TxtNrDokumentu.Text = ObjPT.NrDokumentu
        Me.TxtNazwa.Text = ObjPT.SrodekTrwaly.Nazwa

        Me.DtDataNabycia.Value = ObjPT.SrodekTrwaly.DataNabycia
        ' With no acquisition method set, the combo is filled with nothing preselected; the same
        ' pattern repeats for the subgroup, place of use and depreciation method combos.
        If Not IsNothing(ObjPT.SrodekTrwaly.SposobNabycia) Then
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", New CListItem(ObjPT.SrodekTrwaly.SposobNabycia.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If
        Me.TxtNrDokNabycia.Text = ObjPT.SrodekTrwaly.NrDokNabycia
        Me.DtDataPrzDoUzytk.Value = ObjPT.SrodekTrwaly.DataPrzDoUzytk
        If Not IsNothing(ObjPT.SrodekTrwaly.Dostawca) Then Me.TxtDostawca.Text = ObjPT.SrodekTrwaly.Dostawca.Nazwa Else Me.TxtDostawca.Text = ""
        Me.TxtNrInwentarzowy.Text = ObjPT.SrodekTrwaly.NrInwentarzowy
        Me.TxtSymbolKST.Text = ObjPT.SrodekTrwaly.SymbolKST
        Me.TxtNrFabryczny.Text = ObjPT.SrodekTrwaly.NrFabryczny

        CSrodekTrwaly.FillCboRodzaj(Me.CboRodzajST, ObjPT.SrodekTrwaly.Rodzaj)
        If Not IsNothing(ObjPT.SrodekTrwaly.PodgrupaST) Then
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", New CListItem(ObjPT.SrodekTrwaly.PodgrupaST.Id), Nothing)

        Else
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", Nothing, Nothing)
        End If

        Dim ObjMiejsceUzytkowaniaST As CMiejsceUzytkowaniaST = ObjPT.MiejsceUzytkowania
        ' When the document has no place of use of its own, the asset's place of use on the event
        ' date is shown instead.
        If IsNothing(ObjMiejsceUzytkowaniaST) Then ObjMiejsceUzytkowaniaST = ObjPT.SrodekTrwaly.MiejsceUzytkowania(ObjPT.DataZdarzenia)
        If Not IsNothing(ObjMiejsceUzytkowaniaST) Then
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", New CListItem(ObjMiejsceUzytkowaniaST.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If
        If Not IsNothing(ObjPT.SrodekTrwaly.MetodaAmortyzacji) Then
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", New CListItem(ObjPT.SrodekTrwaly.MetodaAmortyzacji.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If
        ' With no frequency stored, the combo defaults to Miesiecznie.
        If Not IsNothing(ObjPT.SrodekTrwaly.Czestotliwosc) Then
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, ObjPT.SrodekTrwaly.Czestotliwosc)
        Else
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
        End If

    End Sub
#End Region

#Region "Wypełnianie obiektu"

    Protected Overloads Overrides Sub PVFillObject()
        Dim ObjPT As CDokumentST = Me.Item

        ' New objects are loaded from the combo ids rather than edited in place. SelectedItem is
        ' cast without a null check, which relies on OK and Save staying disabled until
        ' PVValidateForm confirms both combos have a selection.
        ObjPT.Okres = New COkres(ObjApp.Db)
        ObjPT.Okres.Fill(CType(Me.CboOkres.SelectedItem, CListItem).Id)
        ObjPT.DataDokumentu = Me.DtDataDokumentu.Value
        ObjPT.DataZdarzenia = Me.DtDataZdarzenia.Value

        ObjPT.MiejsceUzytkowania = New CMiejsceUzytkowaniaST(ObjApp.Db)
        ObjPT.MiejsceUzytkowania.Fill(CType(Me.CboMiejsceUzytkowania.SelectedItem, CListItem).Id)

        ' Tresc is overwritten with the document type's name on every save, discarding any earlier
        ' value.
        ObjPT.Tresc = ObjPT.RodzajDokumentuST.Nazwa
    End Sub
#End Region

#Region "Ustawienie klawiszy"

    Protected Overloads Overrides Sub PVKlawisze()
        Dim ObjPT As CDokumentST = Me.Item, BEnabled As Boolean

        Me.CboOkres.Enabled = False
        Me.DtDataDokumentu.Enabled = False
        Me.DtDataZdarzenia.Enabled = False
        Me.TxtNrDokumentu.Enabled = False

        Me.TxtNazwa.Enabled = False

        Me.DtDataNabycia.Enabled = False
        Me.CboSposobNabycia.Enabled = False
        Me.TxtNrDokNabycia.Enabled = False
        Me.DtDataPrzDoUzytk.Enabled = False
        Me.TxtDostawca.Enabled = False
        Me.TxtNrInwentarzowy.Enabled = False
        Me.TxtSymbolKST.Enabled = False
        Me.TxtNrFabryczny.Enabled = False
        Me.CboRodzajST.Enabled = False
        Me.CboPodgrupaST.Enabled = False


        ' The only input left enabled, so place of use is the one value a user can change here.
        Me.CboMiejsceUzytkowania.Enabled = True

        Me.CboMetodaAmortyzacji.Enabled = False
        Me.CboCzestotliwosc.Enabled = False
        Me.DtDataRozpAmort.Enabled = False


        ' Validation is rerun whenever PVKlawisze is called, so the two buttons follow the current
        ' state of the form.
        BEnabled = Me.PVValidateForm.BResult
        BtOk.Enabled = BEnabled
        BtSave.Enabled = BEnabled
    End Sub
#End Region

#Region "Sprawdzenie poprawności"
    Protected Overloads Overrides Function PVValidateForm() As CRet
        Dim ObjPT As CDokumentST = Me.Item, BResult As Boolean = True

        If IsNothing(Me.CboOkres.SelectedItem) Then Return New CRet(False)
        ' The bounds are inclusive and come from ObjPT.Okres, not from the combo. With a period of
        ' 1 to 31 March, a document dated 31 March passes and one dated 1 April fails.
        If Not (Me.DtDataDokumentu.Value.Date >= ObjPT.Okres.MinDate And Me.DtDataDokumentu.Value.Date <= ObjPT.Okres.MaxDate) Then Return New CRet(False)
        ' The event date may equal the document date but not follow it: event 5 May with document
        ' 4 May fails.
        If Me.DtDataZdarzenia.Value.Date > Me.DtDataDokumentu.Value.Date Then Return New CRet(False)

        ' The three checks above return at once; these two only clear the flag, and the same
        ' failing result is returned at the end.
        If Trim(Me.TxtNazwa.Text) = "" Then BResult = False
        If IsNothing(Me.CboMiejsceUzytkowania.SelectedItem) Then BResult = False

        Return New CRet(BResult)
    End Function
#End Region

End Class
