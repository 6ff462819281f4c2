''' <summary>
''' An editing form for the CSrodekTrwaly record held in the base form's Item. PVFillForm copies the
''' record into the controls and works out every date-dependent value at ObjApp.DataSystemowa.
''' PVFillObject writes the controls back, building fresh lookup objects from the selected combo
''' ids. PVKlawisze sets which controls are enabled and lets OK/Save through only when
''' PVValidateForm passes. PVButtonClick opens either a non-modal supplier picker, which reports
''' back through PVFormEvent, or a modal list of KST symbols.
''' </summary>
Public NotInheritable Class FrmSrodekTrwaly

    ''' <summary>
    ''' Holds the open supplier picker between clicks, and Nothing when none is open. WithEvents
    ''' lets the handler below receive its OK and close events, and the close handler resets it so
    ''' the next click builds a new picker.
    ''' </summary>
    Private WithEvents FPozycjeSlownikow As frmPozycjeSlownikow

    ''' <summary>
    ''' Used only by the SYMBOLKST button to supply the list of symbols.
    ''' </summary>
    Private ToolsSrodkiTrwale As CToolsSrodkiTrwale

    Public Sub New()

        MyBase.New()

        ' Built before InitializeComponent from the base form's ObjApp, so it exists before any
        ' control or button code runs.
        ToolsSrodkiTrwale = New CToolsSrodkiTrwale(ObjApp)

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each lookup combo is filled by FillAnyCbo from its table. When the record has a reference, a
    ''' CListItem carrying its Id is passed so that entry is preselected; when the reference is
    ''' Nothing, Nothing is passed and no entry is preselected.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item
        Dim lidMiejsce As CMiejsceUzytkowaniaST

        ' The title shows the system date because the place of use and all values below are taken
        ' as of that date.
        Me.Text = "Środek trwały - " & lrecSrodekTrwaly.Nazwa & " - na dzień: " & Format(ObjApp.DataSystemowa, "yyyy-MM-dd")

        Me.TxtNazwa.Text = lrecSrodekTrwaly.Nazwa
        Me.DtDataNabycia.Value = lrecSrodekTrwaly.DataNabycia

        If Not IsNothing(lrecSrodekTrwaly.SposobNabycia) Then
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", New CListItem(lrecSrodekTrwaly.SposobNabycia.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        Me.TxtNrDokNabycia.Text = lrecSrodekTrwaly.NrDokNabycia
        Me.TxtNrDokumentuOT.Text = lrecSrodekTrwaly.NrDokumentuOT
        Me.DtDataPrzDoUzytk.Value = lrecSrodekTrwaly.DataPrzDoUzytk

        If Not IsNothing(lrecSrodekTrwaly.Dostawca) Then
            Me.TxtDostawca.Text = lrecSrodekTrwaly.Dostawca.Nazwa
        Else
            Me.TxtDostawca.Text = ""
        End If

        Me.TxtNazwa.Text = lrecSrodekTrwaly.Nazwa
        Me.TxtNrInwentarzowy.Text = lrecSrodekTrwaly.NrInwentarzowy
        Me.TxtSymbolKST.Text = lrecSrodekTrwaly.SymbolKST
        Me.ChkZmianaKST.Checked = (lrecSrodekTrwaly.ZmianaKST = CApp.YesNo.Yes)
        Me.TxtNrFabryczny.Text = lrecSrodekTrwaly.NrFabryczny
        CSrodekTrwaly.FillCboRodzaj(Me.CboRodzajST, lrecSrodekTrwaly.Rodzaj)

        If Not IsNothing(lrecSrodekTrwaly.PodgrupaST) Then
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", New CListItem(lrecSrodekTrwaly.PodgrupaST.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", Nothing, Nothing)
        End If

        ' The place of use depends on the date, so it is looked up once for ObjApp.DataSystemowa
        ' and reused for the preselection.
        lidMiejsce = lrecSrodekTrwaly.MiejsceUzytkowania(ObjApp.DataSystemowa)

        If Not IsNothing(lidMiejsce) Then
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", New CListItem(lidMiejsce.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        If Not IsNothing(lrecSrodekTrwaly.MetodaAmortyzacji) Then
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", New CListItem(lrecSrodekTrwaly.MetodaAmortyzacji.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        If Not IsNothing(lrecSrodekTrwaly.Czestotliwosc) Then
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, lrecSrodekTrwaly.Czestotliwosc)
        Else
            ' A record with no frequency is shown as Miesiecznie, and PVFillObject then saves that
            ' choice.
            CSrodekTrwaly.FillCboCzestotliwosc(Me.CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
        End If

        Me.DtDataRozpAmort.Value = lrecSrodekTrwaly.DataRozpAmort

        Me.TxtStawkaKSTPodProc.Text = Format(lrecSrodekTrwaly.StawkaKSTPodProc, "0.00")
        Me.TxtStawkaWsp.Text = Format(lrecSrodekTrwaly.StawkaWsp, "0.00")
        Me.TxtStawkaPodProc.Text = Format(lrecSrodekTrwaly.StawkaPodProc, "0.00")
        If Not IsNothing(lrecSrodekTrwaly.MetodaAmortyzacji) Then
            ' The monthly and yearly write-offs need the method's Rola, so they are calculated
            ' only when a method is set and left blank otherwise. The format groups digits by
            ' three with spaces, so 1234567.5 shows as 1 234 567, then the culture's decimal
            ' separator, then 50.
            Me.TxtOdpisMiesieczny.Text = Format(CSrodekTrwaly.WrOdpisMiesieczny(lrecSrodekTrwaly.WrPoczatkowaPod(ObjApp.DataSystemowa), lrecSrodekTrwaly.StawkaPodProc, lrecSrodekTrwaly.StawkaWsp, lrecSrodekTrwaly.MetodaAmortyzacji.Rola), "### ### ##0.00")
            Me.TxtOdpisRoczny.Text = Format(CSrodekTrwaly.WrOdpisRoczny(lrecSrodekTrwaly.WrPoczatkowaPod(ObjApp.DataSystemowa), lrecSrodekTrwaly.StawkaPodProc, lrecSrodekTrwaly.StawkaWsp, lrecSrodekTrwaly.MetodaAmortyzacji.Rola), "### ### ##0.00")
        Else
            Me.TxtOdpisMiesieczny.Text = ""
            Me.TxtOdpisRoczny.Text = ""
        End If
        Me.TxtWrPoczPod.Text = Format(lrecSrodekTrwaly.WrPoczatkowaPod(ObjApp.DataSystemowa), "### ### ##0.00")

        Me.TxtWrAmorPod.Text = Format(lrecSrodekTrwaly.WrAmortyzacjiPod(ObjApp.DataSystemowa), "### ### ##0.00")
        Me.TxtWrPodAktualna.Text = Format(lrecSrodekTrwaly.WrPodAktualna(ObjApp.DataSystemowa), "### ### ##0.00")
        Me.ChkLikwidacja.Checked = (lrecSrodekTrwaly.Likwidacja = CApp.YesNo.Yes)

        ' The check box mirrors whether a scheme is set. PVKlawisze uses it to enable the scheme
        ' combo, and PVFillObject uses it to decide whether to keep a scheme at all.
        Me.ChkSchematKs.Checked = Not IsNothing(lrecSrodekTrwaly.SchematKs)
        If Not IsNothing(lrecSrodekTrwaly.SchematKs) Then
            ObjApp.FillAnyCbo(Me.CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa", New CListItem(lrecSrodekTrwaly.SchematKs.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Expects PVValidateForm to have passed, because each DirectCast of a SelectedItem that is
    ''' Nothing fails when .Id is read. The supplier is not read from the text box here, since only
    ''' the picker event sets it, and the place-of-use combo is not written back.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item

        lrecSrodekTrwaly.Nazwa = Me.TxtNazwa.Text
        lrecSrodekTrwaly.DataNabycia = Me.DtDataNabycia.Value.Date
        ' Each save replaces the reference with a new object loaded from the database by the
        ' selected Id, rather than changing the one that was there.
        lrecSrodekTrwaly.SposobNabycia = New CSposobNabyciaST(ObjApp.Db)
        lrecSrodekTrwaly.SposobNabycia.Fill(DirectCast(Me.CboSposobNabycia.SelectedItem, CListItem).Id)
        lrecSrodekTrwaly.NrDokNabycia = Me.TxtNrDokNabycia.Text
        lrecSrodekTrwaly.NrDokumentuOT = Me.TxtNrDokumentuOT.Text
        lrecSrodekTrwaly.DataPrzDoUzytk = Me.DtDataPrzDoUzytk.Value.Date
        lrecSrodekTrwaly.NrInwentarzowy = Me.TxtNrInwentarzowy.Text
        lrecSrodekTrwaly.SymbolKST = Me.TxtSymbolKST.Text
        If Me.ChkZmianaKST.Checked Then
            lrecSrodekTrwaly.ZmianaKST = CApp.YesNo.Yes
        Else
            lrecSrodekTrwaly.ZmianaKST = CApp.YesNo.No
        End If
        lrecSrodekTrwaly.NrFabryczny = Me.TxtNrFabryczny.Text
        lrecSrodekTrwaly.Rodzaj = DirectCast(Me.CboRodzajST.SelectedItem, CListItem).Id
        lrecSrodekTrwaly.PodgrupaST = New CPodgrupaST(ObjApp.Db)
        lrecSrodekTrwaly.PodgrupaST.Fill(DirectCast(Me.CboPodgrupaST.SelectedItem, CListItem).Id)
        lrecSrodekTrwaly.MetodaAmortyzacji = New CMetodaAmortyzacjiST(ObjApp.Db)
        lrecSrodekTrwaly.MetodaAmortyzacji.Fill(DirectCast(Me.CboMetodaAmortyzacji.SelectedItem, CListItem).Id)
        lrecSrodekTrwaly.Czestotliwosc = DirectCast(Me.CboCzestotliwosc.SelectedItem, CListItem).Id
        ' The start date is moved to the first day of its month, so a day of 17 becomes day 1 of
        ' the same month and year.
        lrecSrodekTrwaly.DataRozpAmort = CDate(Format(Me.DtDataRozpAmort.Value.Date, "yyyy-MM-01"))

        lrecSrodekTrwaly.StawkaKSTPodProc = PVToDecimal(Me.TxtStawkaKSTPodProc.Text, 2)
        lrecSrodekTrwaly.StawkaWsp = PVToDecimal(Me.TxtStawkaWsp.Text, 2)
        lrecSrodekTrwaly.StawkaPodProc = PVToDecimal(Me.TxtStawkaPodProc.Text, 2)

        If Me.ChkSchematKs.Checked Then
            lrecSrodekTrwaly.SchematKs = New CSchematKsST(ObjApp.Db)
            lrecSrodekTrwaly.SchematKs.Fill(DirectCast(Me.CboSchematKs.SelectedItem, CListItem).Id)
        Else
            ' Clearing the check box removes any scheme from the record.
            lrecSrodekTrwaly.SchematKs = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Acquisition and depreciation fields are always read-only. Name, inventory number, KST
    ''' symbol, serial number, OT document and the supplier button are locked once ChkLikwidacja is
    ''' checked, while type, subgroup and the KST-change box stay editable.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item

        Me.DtDataNabycia.Enabled = False
        Me.CboSposobNabycia.Enabled = False
        Me.TxtNrDokNabycia.Enabled = False
        Me.TxtNrDokumentuOT.Enabled = Not Me.ChkLikwidacja.Checked
        Me.DtDataPrzDoUzytk.Enabled = False
        Me.BtDostawca.Enabled = Not Me.ChkLikwidacja.Checked
        Me.TxtNazwa.Enabled = Not Me.ChkLikwidacja.Checked
        Me.TxtNrInwentarzowy.Enabled = Not Me.ChkLikwidacja.Checked
        Me.TxtSymbolKST.Enabled = Not Me.ChkLikwidacja.Checked
        Me.TxtNrFabryczny.Enabled = Not Me.ChkLikwidacja.Checked
        Me.CboRodzajST.Enabled = True
        Me.CboPodgrupaST.Enabled = True
        Me.CboMiejsceUzytkowania.Enabled = False
        Me.CboMetodaAmortyzacji.Enabled = False
        Me.CboCzestotliwosc.Enabled = False
        Me.DtDataRozpAmort.Enabled = False
        Me.TxtStawkaKSTPodProc.Enabled = False
        Me.TxtStawkaWsp.Enabled = False
        Me.TxtStawkaPodProc.Enabled = False
        Me.TxtOdpisMiesieczny.Enabled = False
        Me.TxtOdpisRoczny.Enabled = False
        Me.TxtWrPoczPod.Enabled = False
        Me.TxtWrAmorPod.Enabled = False
        Me.TxtWrPodAktualna.Enabled = False
        Me.ChkZmianaKST.Enabled = True
        Me.CboSchematKs.Enabled = Me.ChkSchematKs.Checked

        ' Validation runs again on every refresh, so OK and Save follow the current contents of
        ' the form.
        Dim lValidOk As Boolean = PVValidateForm.BResult

        Me.BtOk.Enabled = lValidOk
        Me.BtSave.Enabled = lValidOk

    End Sub

    ''' <summary>
    ''' There are two kinds of failure. A missing selection, a missing supplier or an out-of-range
    ''' rate returns False at once. An empty text field or a scheme that is ticked but not chosen
    ''' only clears lValidOk, and checking goes on. Both kinds end in False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item
        Dim lValidOk As Boolean = True

        If IsNothing(Me.CboSposobNabycia.SelectedItem) Then
            Return New CRet(False)
        End If

        If Trim(Me.TxtNrDokNabycia.Text) = "" Then
            lValidOk = False
        End If

        ' The supplier is checked on the record, not in TxtDostawca, because only the picker's OK
        ' event sets it.
        If IsNothing(lrecSrodekTrwaly.Dostawca) Then
            Return New CRet(False)
        End If

        If Trim(Me.TxtNazwa.Text) = "" Then
            lValidOk = False
        End If

        If Trim(Me.TxtNrInwentarzowy.Text) = "" Then
            lValidOk = False
        End If

        If Trim(Me.TxtSymbolKST.Text) = "" Then
            lValidOk = False
        End If

        If Trim(Me.TxtNrFabryczny.Text) = "" Then
            lValidOk = False
        End If

        If IsNothing(Me.CboRodzajST.SelectedItem) Then
            Return New CRet(False)
        End If

        If IsNothing(Me.CboPodgrupaST.SelectedItem) Then
            Return New CRet(False)
        End If

        If IsNothing(Me.CboMiejsceUzytkowania.SelectedItem) Then
            Return New CRet(False)
        End If

        If IsNothing(Me.CboMetodaAmortyzacji.SelectedItem) Then
            Return New CRet(False)
        End If

        If IsNothing(Me.CboCzestotliwosc.SelectedItem) Then
            Return New CRet(False)
        End If

        ' The KST rate must be numeric and between 0 and 100 inclusive: 100 passes and 100.01
        ' fails. Or evaluates both comparisons.
        If Not IsNumeric(Me.TxtStawkaKSTPodProc.Text) Then
            Return New CRet(False)
        ElseIf PVToDecimal(Me.TxtStawkaKSTPodProc.Text, 2) < 0 Or PVToDecimal(Me.TxtStawkaKSTPodProc.Text, 2) > 100 Then
            Return New CRet(False)
        End If

        ' The coefficient must be above 0 and at most 3: 0 fails and 3 passes.
        If Not IsNumeric(Me.TxtStawkaWsp.Text) Then
            Return New CRet(False)
        ElseIf PVToDecimal(Me.TxtStawkaWsp.Text, 2) <= 0 Or PVToDecimal(Me.TxtStawkaWsp.Text, 2) > 3 Then
            Return New CRet(False)
        End If

        If Me.ChkSchematKs.Checked And IsNothing(Me.CboSchematKs.SelectedItem) Then
            lValidOk = False
        End If

        Return New CRet(lValidOk)

    End Function

    ''' <summary>
    ''' Dispatches on the button's tag. Tags not handled here go to the base form, and handled tags
    ''' return a default CRet.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item
        Dim lRet As New CRet

        Select Case lStrTag
            Case "DOSTAWCA"

                ' Only one picker exists at a time, so a second click brings the open one to the
                ' front instead of creating another.
                If IsNothing(Me.FPozycjeSlownikow) Then
                    Me.FPozycjeSlownikow = New frmPozycjeSlownikow
                    Me.FPozycjeSlownikow.TypSlownika = CSlownik.eTypSlownika.Kontrahenci
                    ' PVFillForm is called after TypSlownika is set, so the picker loads the
                    ' Kontrahenci dictionary.
                    FPozycjeSlownikow.PVFillForm()
                    FPozycjeSlownikow.Show()
                Else
                    Me.FPozycjeSlownikow.Activate()
                End If

            Case "SYMBOLKST"

                Dim lcolSymbole As Collections.Specialized.NameValueCollection = Me.ToolsSrodkiTrwale.SymboleKST()
                Dim lFrmList As New FrmNameValueList
                Dim lrd As DialogResult

                lFrmList.PVSetCollection(lcolSymbole)
                ' The current symbol is passed so the list can start on it.
                lFrmList.PVSetItem(Me.TxtSymbolKST.Text)

                lrd = lFrmList.ShowDialog(Me)

                ' The text changes only when the dialog returns OK, so cancelling keeps the old
                ' symbol.
                If lrd = Windows.Forms.DialogResult.OK Then
                    Me.TxtSymbolKST.Text = CStr(lFrmList.Item)
                End If

                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                lFrmList.Close()
                lFrmList.Dispose()
            Case Else

                Return MyBase.PVButtonClick(lStrTag)

        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' On OK the chosen item becomes the record's supplier straight away and its name is shown. On
    ''' close the picker is disposed and the field is set to Nothing, so the next DOSTAWCA click
    ''' creates a new picker.
    ''' </summary>
    Private Sub FPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles FPozycjeSlownikow.PVFormEvent

        Dim lrecSrodekTrwaly As CSrodekTrwaly = Item

        Select Case e.[Event]

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                lrecSrodekTrwaly.Dostawca = e.Item
                Me.TxtDostawca.Text = lrecSrodekTrwaly.Dostawca.Nazwa

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                Me.FPozycjeSlownikow.Dispose()
                Me.FPozycjeSlownikow = Nothing

        End Select

    End Sub

End Class
