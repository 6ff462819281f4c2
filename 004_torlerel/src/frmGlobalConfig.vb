' Loads the CGlobalConfig object held in Item into the form's controls and writes them back,
' covering company identification, VAT, QR-code, summary-document texts, e-mail-to-SMS and Ksef
' settings. PVFillForm copies object values into controls and PVFillObject copies them back, so a
' new setting needs a line in both. PVKlawisze is re-run from the combo, checkbox and list
' handlers here; it refreshes control enabling and ties OK and Save to PVValidateForm. PKD codes
' are kept as one semicolon-separated string but edited as list box items. Tax office and PKD
' codes are picked from lookup collections in a FrmNameValueList dialog.
Imports PVDbItems

Public NotInheritable Class frmGlobalConfig

    Protected Overrides Sub PVFillForm()
        ' Item is cast to CGlobalConfig at the start of each override; every read and write below
        ' goes through this one object.
        Dim lObjGcf As CGlobalConfig = Item

        ' With AcceptsReturn set, Enter in the e-mail text box inserts a new line instead of
        ' pressing the form's default button, so multi-line text can be typed.
        TxtGlosEmailTekst.AcceptsReturn = True

        ' Only VAT types whose Rodzaj equals the Sprzedaz enum value are listed, sorted by Nazwa.
        ' A list item carrying the stored type's Id is passed with them; PVFillObject later
        ' rebuilds the type from the selected item's Id alone.
        ObjApp.FillAnyCbo(CboTypVatDokumentowCzynszowych, "SELECT * FROM tbTypyVat WHERE Rodzaj = " & CRejestrVat.eRodzajVat.Sprzedaz & " ORDER BY Nazwa ", New CListItem(lObjGcf.TypVatDokumentowCzynszowych.Id), Nothing)

        ChkAuto45.Checked = (lObjGcf.Auto45 = CApp.YesNo.Yes)

        TxtNazwaPowierzchni.Text = lObjGcf.NazwaPowierzchni
        TxtNazwaPowierzchniDod.Text = lObjGcf.NazwaPowierzchniDod
        TxtNazwaPowierzchniDod2.Text = lObjGcf.NazwaPowierzchniDod2

        '05/04/2003
        If lObjGcf.FirmaNazwa = "" Then lObjGcf.FirmaNazwa = ObjApp.Ewidencja.Nazwa
        ' Empty company name and NIP fall back to the register data; hyphens are stripped from the
        ' NIP, so "123-456-78-90" becomes "1234567890". The defaults are written into the config
        ' object itself, not only into the text boxes.
        If lObjGcf.FirmaNip = "" Then lObjGcf.FirmaNip = ObjApp.Ewidencja.Nip.Replace("-", "")
        ' Splitting an empty FirmaPkd yields one empty element. The Trim check skips it and any
        ' blank entries, so "A;;B " fills the list with just "A" and "B".
        Dim Pkd() As String = Split(lObjGcf.FirmaPkd, ";")
        Dim y As Integer = 0
        For y = Pkd.GetLowerBound(0) To Pkd.GetUpperBound(0)
            If Trim(Pkd(y)) <> "" Then LstFirmaPkd.Items.Add(Trim(Pkd(y)))
        Next

        TxtFirmaNazwa.Text = lObjGcf.FirmaNazwa
        TxtFirmaRegon.Text = lObjGcf.FirmaRegon
        TxtFirmaNip.Text = lObjGcf.FirmaNip
        TxtFirmaKrs.Text = lObjGcf.FirmaKrs
        TxtFirmaKraj.Text = lObjGcf.FirmaKraj
        TxtFirmaKodKraju.Text = lObjGcf.FirmaKodKraju
        TxtFirmaWojewodztwo.Text = lObjGcf.FirmaWojewodztwo
        TxtFirmaPowiat.Text = lObjGcf.FirmaPowiat
        TxtFirmaGmina.Text = lObjGcf.FirmaGmina
        TxtFirmaUlica.Text = lObjGcf.FirmaUlica
        TxtFirmaNrDomu.Text = lObjGcf.FirmaNrDomu
        TxtFirmaNrLokalu.Text = lObjGcf.FirmaNrLokalu
        TxtFirmaMiejscowosc.Text = lObjGcf.FirmaMiejscowosc
        TxtFirmaKodPocztowy.Text = lObjGcf.FirmaKodPocztowy
        TxtFirmaPoczta.Text = lObjGcf.FirmaPoczta
        TxtFirmaTelefon.Text = lObjGcf.FirmaTelefon
        TxtFirmaTelefonPod.Text = lObjGcf.FirmaTelefonPod
        TxtFirmaEmail.Text = lObjGcf.FirmaEMail
        TxtFirmaWww.Text = lObjGcf.FirmaWww
        TxtFirmaUrzadSkarbowy.Text = lObjGcf.FirmaUrzadSkarbowy
        TxtFirmaUrzadSkarbowyKod.Text = lObjGcf.FirmaUrzadSkarbowyKod
        ChkFirmaVat.Checked = (lObjGcf.FirmaVat = CApp.YesNo.Yes)
        ' The period-type combo is filled by the config object with its current value;
        ' PVFillObject casts the selected item's Id back to eTypOkresuVat.
        lObjGcf.FillCboTypOkresuVat(CboFirmaVatTypOkresu, lObjGcf.FirmaVatTypOkresu)


        TxtEmailToSmsAdresBramki.Text = lObjGcf.EmailToSmsAdresBramki
        TxtEmailToSmsUserName.Text = lObjGcf.EmailToSmsUserName
        TxtEmailToSmsUserPwd.Text = lObjGcf.EmailToSmsUserPwd
        TxtEmailToSmsParams.Text = lObjGcf.EmailToSmsParams

        TxtNrKonta2XXEksport.Text = lObjGcf.NrKonta2XXEksport
        lObjGcf.FillCboPowierzchniaLokalu(CboPowierzchniaLokalu, lObjGcf.PowierzchniaLokalu)

        ChkQrCodeShow.Checked = (lObjGcf.QrCodeShow = CApp.YesNo.Yes)
        ' An empty QR payment text is shown as the default "Wpłata". PVValidateForm rejects an
        ' empty value here, so without this default a fresh configuration would open with OK and
        ' Save disabled.
        If lObjGcf.QrCodeTrescWezwPotw <> "" Then
            TxtQrCodeTrescWezwPotw.Text = lObjGcf.QrCodeTrescWezwPotw
        Else
            TxtQrCodeTrescWezwPotw.Text = "Wpłata"
        End If
        TxtQrCodeTrescDokCzPowZbDok.Text = lObjGcf.QrCodeTrescDokCzPowZbDok
        TxtQrCodeOpis.Text = lObjGcf.QrCodeOpis

        TxtDokCzPowZbDokTytul.Text = lObjGcf.DokCzPowZbDokTytul
        ChkDokCzPowZbDokPodzialNaBudynki.Checked = (lObjGcf.DokCzPowZbDokPodzialNaBudynki = CApp.YesNo.Yes)
        ChkDokCzPowZbDokOpisKwotyRazemPokaz.Checked = (lObjGcf.DokCzPowZbDokOpisKwotyRazemPokaz = CApp.YesNo.Yes)
        TxtDokCzPozZbDokOpisKwotyRazemUjemna.Text = lObjGcf.DokCzPowZbDokOpisKwotyRazemUjemna
        TxtDokCzPowZbDokOpisKwotyRazemDodatnia.Text = lObjGcf.DokCzPowZbDokOpisKwotyRazemDodatnia
        ChkGlosEmailDaty.Checked = (lObjGcf.GlosEmailDaty = CApp.YesNo.Yes)
        ' The e-mail text is trimmed on load and again on save, so leading and trailing blanks
        ' never survive a round trip.
        TxtGlosEmailTekst.Text = Trim(lObjGcf.GlosEmailTekst)

        ChkKsef.Checked = (lObjGcf.Ksef = CApp.YesNo.Yes)
        ChkKsefSend.Checked = (lObjGcf.KsefSend = CApp.YesNo.Yes)
        ' The service combo is filled by service name. PVFillObject and PVKlawisze look the
        ' service up again by the selected item's Text, so combo text and service name must match
        ' exactly.
        CKsefService.FillCboService(CboKsefService, lObjGcf.KsefService.Name)
        TxtKsefApp.Text = lObjGcf.KsefApp
        lObjGcf.FillCboStatusPodatnika(CboStatusPodatnika, lObjGcf.FirmaStatusPodatnika)
        lObjGcf.FillCboZwolnienie(CboZwolnienie, lObjGcf.Zwolnienie)
        TxtZwolnieniePrzepis.Text = lObjGcf.ZwolnieniePrzepis

    End Sub

    Protected Overrides Sub PVFillObject()
        ' The combo casts below assume a selected item. PVValidateForm requires one for the
        ' VAT-type and taxpayer-status combos before OK and Save are enabled.
        Dim lObjGcf As CGlobalConfig = Item
        Dim lObjLi As CListItem = CboTypVatDokumentowCzynszowych.SelectedItem
        lObjGcf.TypVatDokumentowCzynszowych = New CTypVat(lObjLi.Id)
        lObjGcf.Auto45 = IIf(ChkAuto45.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

        lObjGcf.NazwaPowierzchni = TxtNazwaPowierzchni.Text
        lObjGcf.NazwaPowierzchniDod = TxtNazwaPowierzchniDod.Text
        lObjGcf.NazwaPowierzchniDod2 = TxtNazwaPowierzchniDod2.Text

        lObjGcf.FirmaNazwa = TxtFirmaNazwa.Text
        lObjGcf.FirmaRegon = TxtFirmaRegon.Text
        lObjGcf.FirmaNip = TxtFirmaNip.Text
        'od wersji 17.0.3.8 precedensowa deklaracja nie może mieć numeru krs krótszego niż 10 cyfr
        lObjGcf.FirmaKrs = TxtFirmaKrs.Text.PadLeft(10, "0")
        ' The PKD string is rebuilt from the list items in display order, with ";" only between
        ' entries. Items "A" and "B" give "A;B", one item gives "A", and an empty list gives "".
        lObjGcf.FirmaPkd = ""
        For Each Sr As String In LstFirmaPkd.Items

            lObjGcf.FirmaPkd += _
            IIf(lObjGcf.FirmaPkd <> "", ";", "") + _
            Sr
        Next

        lObjGcf.FirmaKraj = TxtFirmaKraj.Text
        lObjGcf.FirmaKodKraju = TxtFirmaKodKraju.Text
        lObjGcf.FirmaWojewodztwo = TxtFirmaWojewodztwo.Text
        lObjGcf.FirmaPowiat = TxtFirmaPowiat.Text
        lObjGcf.FirmaGmina = TxtFirmaGmina.Text
        lObjGcf.FirmaUlica = TxtFirmaUlica.Text
        lObjGcf.FirmaNrDomu = TxtFirmaNrDomu.Text
        lObjGcf.FirmaNrLokalu = TxtFirmaNrLokalu.Text
        lObjGcf.FirmaMiejscowosc = TxtFirmaMiejscowosc.Text
        lObjGcf.FirmaKodPocztowy = TxtFirmaKodPocztowy.Text
        lObjGcf.FirmaPoczta = TxtFirmaPoczta.Text
        lObjGcf.FirmaTelefon = TxtFirmaTelefon.Text
        lObjGcf.FirmaTelefonPod = TxtFirmaTelefonPod.Text
        lObjGcf.FirmaEMail = TxtFirmaEmail.Text
        lObjGcf.FirmaWww = TxtFirmaWww.Text
        lObjGcf.FirmaUrzadSkarbowy = TxtFirmaUrzadSkarbowy.Text
        lObjGcf.FirmaUrzadSkarbowyKod = TxtFirmaUrzadSkarbowyKod.Text
        lObjGcf.FirmaVat = IIf(ChkFirmaVat.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        ' The selected item's Id is stored as the enum value itself, so the combo's item ids must
        ' be eTypOkresuVat values.
        lObjGcf.FirmaVatTypOkresu = CType(CType(CboFirmaVatTypOkresu.SelectedItem, CListItem).Id, CGlobalConfig.eTypOkresuVat)

        lObjGcf.EmailToSmsAdresBramki = TxtEmailToSmsAdresBramki.Text
        lObjGcf.EmailToSmsUserName = TxtEmailToSmsUserName.Text
        lObjGcf.EmailToSmsUserPwd = TxtEmailToSmsUserPwd.Text
        lObjGcf.EmailToSmsParams = TxtEmailToSmsParams.Text

        lObjGcf.NrKonta2XXEksport = TxtNrKonta2XXEksport.Text

        lObjGcf.PowierzchniaLokalu = CType(CType(CboPowierzchniaLokalu.SelectedItem, CListItem).Id, CGlobalConfig.EPowierzchniaLokalu)
        If ChkQrCodeShow.Checked Then
            lObjGcf.QrCodeShow = CApp.YesNo.Yes
        Else
            lObjGcf.QrCodeShow = CApp.YesNo.No
        End If
        lObjGcf.QrCodeTrescWezwPotw = TxtQrCodeTrescWezwPotw.Text
        lObjGcf.QrCodeTrescDokCzPowZbDok = TxtQrCodeTrescDokCzPowZbDok.Text
        lObjGcf.QrCodeOpis = TxtQrCodeOpis.Text

        If ChkDokCzPowZbDokPodzialNaBudynki.Checked Then
            lObjGcf.DokCzPowZbDokPodzialNaBudynki = CApp.YesNo.Yes
        Else
            lObjGcf.DokCzPowZbDokPodzialNaBudynki = CApp.YesNo.No
        End If
        lObjGcf.DokCzPowZbDokTytul = TxtDokCzPowZbDokTytul.Text
        If ChkDokCzPowZbDokOpisKwotyRazemPokaz.Checked Then
            lObjGcf.DokCzPowZbDokOpisKwotyRazemPokaz = CApp.YesNo.Yes
        Else
            lObjGcf.DokCzPowZbDokOpisKwotyRazemPokaz = CApp.YesNo.No
        End If
        lObjGcf.DokCzPowZbDokOpisKwotyRazemUjemna = TxtDokCzPozZbDokOpisKwotyRazemUjemna.Text
        lObjGcf.DokCzPowZbDokOpisKwotyRazemDodatnia = TxtDokCzPowZbDokOpisKwotyRazemDodatnia.Text

        If ChkGlosEmailDaty.Checked Then
            lObjGcf.GlosEmailDaty = CApp.YesNo.Yes
        Else
            lObjGcf.GlosEmailDaty = CApp.YesNo.No
        End If
        lObjGcf.GlosEmailTekst = Trim(TxtGlosEmailTekst.Text)

        ' Ksef counts as enabled only when its checkbox is ticked and a service is selected.
        ' Otherwise both Ksef flags are cleared and the stored KsefService is left as it was,
        ' while KsefApp is saved either way.
        If ChkKsef.Checked And Not IsNothing(CboKsefService.SelectedItem) Then
            lObjGcf.Ksef = CApp.YesNo.Yes
            If ChkKsefSend.Checked Then
                lObjGcf.KsefSend = CApp.YesNo.Yes
            Else
                lObjGcf.KsefSend = CApp.YesNo.No
            End If
            lObjGcf.KsefService = CKsefService.GetKsefServiceByName(CType(CboKsefService.SelectedItem, CListItem).Text)
        Else
            lObjGcf.Ksef = CApp.YesNo.No
            lObjGcf.KsefSend = CApp.YesNo.No
        End If
        lObjGcf.KsefApp = TxtKsefApp.Text

        ' Status and exemption are stored as the raw Id of the selected combo item, cast to the
        ' matching CGlobalConfig enum.
        lObjGcf.FirmaStatusPodatnika = CType(CType(CboStatusPodatnika.SelectedItem, CListItem).Id, CGlobalConfig.EStatusPodatnika)
        lObjGcf.Zwolnienie = CType(CType(CboZwolnienie.SelectedItem, CListItem).Id, CGlobalConfig.EZwolnienie)
        lObjGcf.ZwolnieniePrzepis = TxtZwolnieniePrzepis.Text
    End Sub

    ''' <summary>
    ''' Recomputes which controls are enabled from the current control state; the change handlers
    ''' below call it after every edit.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjGcf As CGlobalConfig = Item
        ' Deleting from the PKD list is offered only when exactly one entry is selected, which
        ' matches the single-item removal in CtxMnuFirmaPkdDelete_Click.
        CtxMnuFirmaPkdDelete.Enabled = (LstFirmaPkd.SelectedItems.Count = 1)

        ' The service combo stays usable while either Ksef checkbox is ticked. The description box
        ' shows "Brak" when no service is selected.
        CboKsefService.Enabled = (ChkKsef.Checked Or ChkKsefSend.Checked)
        If Not IsNothing(CboKsefService.SelectedItem) Then
            TxtKsefOpis.Text = CKsefService.GetKsefServiceOpis(CType(CboKsefService.SelectedItem, CListItem).Text)
        Else
            TxtKsefOpis.Text = "Brak"
        End If

        ' The legal-basis box is enabled only for a nonzero exemption id, the same condition under
        ' which PVValidateForm requires it to be filled.
        TxtZwolnieniePrzepis.Enabled = (CType(CboZwolnienie.SelectedItem, CListItem).Id <> 0)

        ' OK and Save share one flag taken from PVValidateForm, so both are enabled or disabled
        ' together.
        Dim LBoolOkFlag As Boolean = PVValidateForm.BResult
        BtOk.Enabled = LBoolOkFlag
        BtSave.Enabled = LBoolOkFlag
    End Sub

    ''' <summary>
    ''' Returns a CRet whose BResult is True only when all checks pass. Some checks clear
    ''' lBoolOkFlag and carry on while others return at once; either way the result is False, so the
    ''' order matters only for which later checks still run.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBoolOkFlag As Boolean = True
        Dim lObjGcf As CGlobalConfig = Item
        If IsNothing(CboTypVatDokumentowCzynszowych.SelectedItem) Then
            lBoolOkFlag = False
        End If
        If TxtQrCodeOpis.Text = "" Then lBoolOkFlag = False
        If TxtQrCodeTrescWezwPotw.Text = "" Then lBoolOkFlag = False
        If TxtQrCodeTrescDokCzPowZbDok.Text = "" Then lBoolOkFlag = False
        If ChkKsef.Checked And IsNothing(CboKsefService.SelectedItem) Then
            lBoolOkFlag = False
        End If
        ' The Ksef program path must end in ".exe": "C:\Ksef\app.exe" passes, while an empty path
        ' or one ending in ".bat" fails.
        If ChkKsef.Checked And Strings.Right(TxtKsefApp.Text, 4) <> ".exe" Then
            lBoolOkFlag = False
        End If
        If ChkKsefSend.Checked And IsNothing(CboKsefService.SelectedItem) Then
            Return New CRet(False)
        End If
        If ChkKsefSend.Checked And Strings.Right(TxtKsefApp.Text, 4) <> ".exe" Then
            Return New CRet(False)
        End If
        If IsNothing(CboStatusPodatnika.SelectedItem) Then
            Return New CRet(False)
        End If
        ' A nonzero exemption id with an empty legal-basis text fails validation; id 0 needs no
        ' text.
        If CType(CboZwolnienie.SelectedItem, CListItem).Id <> 0 AndAlso TxtZwolnieniePrzepis.Text = "" Then
            Return New CRet(False)
        End If

        Return New CRet(lBoolOkFlag)
    End Function

    ''' <summary>
    ''' Handles the form's own button tags and passes any other tag to the base form's handler,
    ''' returning its result unchanged.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Select Case lStrTag
            Case "KODUS"
                ' If the tax-office code collection comes back Nothing, the button does nothing at
                ' all.
                Dim lClnKodyUS = ObjApp.JpkCrdTypyDanych.KodyUrzedowSkarbowych_v8_0E()
                If Not IsNothing(lClnKodyUS) Then
                    Dim lFrmNameValueList As New FrmNameValueList
                    ' The picker opens with the current code preselected. On OK the code and its
                    ' looked-up office name are both filled in, keeping the two boxes consistent.
                    lFrmNameValueList.PVSetItem(TxtFirmaUrzadSkarbowyKod.Text)
                    lFrmNameValueList.PVSetCollection(lClnKodyUS)
                    If lFrmNameValueList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        TxtFirmaUrzadSkarbowyKod.Text = lFrmNameValueList.Item
                        TxtFirmaUrzadSkarbowy.Text = ObjApp.JpkCrdTypyDanych.KodyUrzedowSkarbowych_v8_0E_Value(lFrmNameValueList.Item)

                    End If
                    ' Close and Dispose run whether or not the dialog was confirmed, since the
                    ' picker is created anew for each click.
                    lFrmNameValueList.Close()
                    lFrmNameValueList.Dispose()
                End If
            Case "KSEFAPP"
                Dim lFrmOpenFile As New OpenFileDialog
                ' Only .exe files are offered, consistent with the ".exe" suffix check in
                ' PVValidateForm.
                lFrmOpenFile.Filter = "Pliki programów (*.exe)|*.exe"
                If lFrmOpenFile.ShowDialog(Me) = DialogResult.OK Then
                    TxtKsefApp.Text = lFrmOpenFile.FileName
                End If
                lFrmOpenFile.Dispose()

            Case Else
                Return (MyBase.PVButtonClick(lStrTag))
        End Select

        Return New CRet
    End Function

    ''' <summary>
    ''' For the Ksef service combo, the base handler runs only while PVFilling is set. Every combo
    ''' change, this one or any other, ends by refreshing control state through PVKlawisze.
    ''' </summary>
    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender Is CboKsefService Then
            If PVFilling Then MyBase.PVOnCboBoxChanged(sender, e)
            If Not IsNothing(CboKsefService.SelectedItem) Then
                Dim lObjService = CKsefService.GetKsefServiceByName(CType(CboKsefService.SelectedItem, CListItem).Text)
                ' The search is case-sensitive, so only a service URL containing lowercase "test"
                ' triggers the warning about using anonymised data in the test environment.
                If lObjService.Url.IndexOf("test") >= 0 Then
                    Dim s As String = "Uwaga! Jeżeli zamierzasz korzystać z wersji testowej Ksef musisz zadbać o to aby posługiwać się zanonimizowanymi fikcyjnymi danymi. Jeżeli chcesz przetestować funkcjonalność Ksef (np. przesyłanie faktur), a pracujesz na prawdziwych danych to wybierz środowisko demonstracyjne."
                    MsgBox(s, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ksef")
                End If
            End If
        End If
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ticking Ksef sending, or unticking VAT registration while sending is on, asks for
        ' confirmation. The dialog defaults to No, and answering No clears the sending checkbox.
        If sender Is ChkKsefSend Or sender Is ChkFirmaVat Then
            If ChkKsefSend.Checked And Not ChkFirmaVat.Checked Then
                Dim s As String = "Nie jesteś podatnikiem vat. Czy na pewno chcesz umieszczać w Ksef swoje dokumenty?"
                If MsgBox(s, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Konfiguracja Ksef") = MsgBoxResult.No Then
                    ChkKsefSend.Checked = False
                End If
            End If
        End If
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Adds one PKD code chosen from the lookup collection; nothing happens if the collection is
    ''' Nothing.
    ''' </summary>
    Private Sub CtxMnuFirmaPkdAdd_Click(sender As Object, e As EventArgs) Handles CtxMnuFirmaPkdAdd.Click
        Dim lObjGcf As CGlobalConfig = Item
        Dim lClnKodyPKD = ObjApp.JpkCrdTypyDanych.KodyPKD_v4_0E()
        If Not IsNothing(lClnKodyPKD) Then
            Dim lFrmNameValueList As New FrmNameValueList
            ' The picker starts at the last code in the list, or at an empty value when the list
            ' is empty.
            If LstFirmaPkd.Items.Count > 0 Then
                lFrmNameValueList.PVSetItem(LstFirmaPkd.Items(LstFirmaPkd.Items.Count - 1))
            Else
                lFrmNameValueList.PVSetItem("")
            End If
            lFrmNameValueList.PVSetCollection(lClnKodyPKD)
            If lFrmNameValueList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim lStr = CStr(lFrmNameValueList.Item)
                ' Codes already in the list are ignored, so the stored string never holds
                ' duplicates. Items.Add returns the new index, which is used to select the added
                ' entry.
                If Not LstFirmaPkd.Items.Contains(lStr) Then
                    LstFirmaPkd.SelectedItem = LstFirmaPkd.Items(LstFirmaPkd.Items.Add(lStr))
                End If
            End If
            lFrmNameValueList.Close()
            lFrmNameValueList.Dispose()
        End If
    End Sub

    Private Sub CtxMnuFirmaPkdDelete_Click(sender As Object, e As EventArgs) Handles CtxMnuFirmaPkdDelete.Click
        ' Removes the single selected entry; PVKlawisze enables this menu item only when exactly
        ' one entry is selected.
        LstFirmaPkd.Items.Remove(LstFirmaPkd.SelectedItem)
    End Sub

    ''' <summary>
    ''' Keeps the delete menu item's enabled state in step with the list selection.
    ''' </summary>
    Private Sub LstFirmaPkd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstFirmaPkd.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private ReadOnly Property KodyPkd() As String
        Get
            Dim lStrList As String = ""
            lStrList = "0111Z,0112Z,0113Z,0114Z,0115Z,0116Z,0119Z,0121Z,0122Z,0123Z,0124Z,0125Z,0126Z,0127Z,0128Z,0129Z,0130Z,0141Z,0142Z,"
            lStrList += "0143Z,0144Z,0145Z,0146Z,0147Z,0149Z,0150Z,0161Z,0162Z,0163Z,0164Z,0170Z,0210Z,0220Z,0230Z,0240Z,0311Z,0312Z,0321Z,"
            lStrList += "0322Z,0510Z,0520Z,0610Z,0620Z,0710Z,0721Z,0729Z,0811Z,0812Z,0891Z,0892Z,0893Z,0899Z,0910Z,0990Z,1011Z,1012Z,1013Z,"
            lStrList += "1020Z,1031Z,1032Z,1039Z,1041Z,1042Z,1051Z,1052Z,1061Z,1062Z,1071Z,1072Z,1073Z,1081Z,1082Z,1083Z,1084Z,1085Z,1086Z,"""
            lStrList += "1089Z,1091Z,1092Z,1101Z,1102Z,1103Z,1104Z,1105Z,1106Z,1107Z,1200Z,1310A,1310B,1310C,1310D,1320A,1320B,1320C,1320D,"
            lStrList += "1330Z,1391Z,1392Z,1393Z,1394Z,1395Z,1396Z,1399Z,1411Z,1412Z,1413Z,1414Z,1419Z,1420Z,1431Z,1439Z,1511Z,1512Z,1520Z,"
            lStrList += "1610Z,1621Z,1622Z,1623Z,1624Z,1629Z,1711Z,1712Z,1721Z,1722Z,1723Z,1724Z,1729Z,1811Z,1812Z,1813Z,1814Z,1820Z,1910Z,"
            lStrList += "1920Z,2011Z,2012Z,2013Z,2014Z,2015Z,2016Z,2017Z,2020Z,2030Z,2041Z,2042Z,2051Z,2052Z,2053Z,2059Z,2060Z,2110Z,2120Z,"
            lStrList += "2211Z,2219Z,2221Z,2222Z,2223Z,2229Z,2311Z,2312Z,2313Z,2314Z,2319Z,2320Z,2331Z,2332Z,2341Z,2342Z,2343Z,2344Z,2349Z,"
            lStrList += "2351Z,2352Z,2361Z,2362Z,2363Z,2364Z,2365Z,2369Z,2370Z,2391Z,2399Z,2410Z,2420Z,2431Z,2432Z,2433Z,2434Z,2441Z,2442A,"
            lStrList += "2442B,2443Z,2444Z,2445Z,2446Z,2451Z,2452Z,2453Z,2454A,2454B,2511Z,2512Z,2521Z,2529Z,2530Z,2540Z,2550Z,2561Z,2562Z,"
            lStrList += "2571Z,2572Z,2573Z,2591Z,2592Z,2593Z,2594Z,2599Z,2611Z,2612Z,2620Z,2630Z,2640Z,2651Z,2652Z,2660Z,2670Z,2680Z,2711Z,"
            lStrList += "2712Z,2720Z,2731Z,2732Z,2733Z,2740Z,2751Z,2752Z,2790Z,2811Z,2812Z,2813Z,2814Z,2815Z,2821Z,2822Z,2823Z,2824Z,2825Z,"
            lStrList += "2829Z,2830Z,2841Z,2849Z,2891Z,2892Z,2893Z,2894Z,2895Z,2896Z,2899Z,2910A,2910B,2910C,2910D,2910E,2920Z,2931Z,2932Z,"
            lStrList += "3011Z,3012Z,3020Z,3030Z,3040Z,3091Z,3092Z,3099Z,3101Z,3102Z,3103Z,3109Z,3211Z,3212Z,3213Z,3220Z,3230Z,3240Z,3250Z,"
            lStrList += "3291Z,3299Z,3311Z,3312Z,3313Z,3314Z,3315Z,3316Z,3317Z,3319Z,3320Z,3511Z,3512Z,3513Z,3514Z,3521Z,3522Z,3523Z,3530Z,"
            lStrList += "3600Z,3700Z,3811Z,3812Z,3821Z,3822Z,3831Z,3832Z,3900Z,4110Z,4120Z,4211Z,4212Z,4213Z,4221Z,4222Z,4291Z,4299Z,4311Z,"
            lStrList += "4312Z,4313Z,4321Z,4322Z,4329Z,4331Z,4332Z,4333Z,4334Z,4339Z,4391Z,4399Z,4511Z,4519Z,4520Z,4531Z,4532Z,4540Z,4611Z,"
            lStrList += "4612Z,4613Z,4614Z,4615Z,4616Z,4617Z,4618Z,4619Z,4621Z,4622Z,4623Z,4624Z,4631Z,4632Z,4633Z,4634A,4634B,4635Z,4636Z,"
            lStrList += "4637Z,4638Z,4639Z,4641Z,4642Z,4643Z,4644Z,4645Z,4646Z,4647Z,4648Z,4649Z,4651Z,4652Z,4661Z,4662Z,4663Z,4664Z,4665Z,"
            lStrList += "4666Z,4669Z,4671Z,4672Z,4673Z,4674Z,4675Z,4676Z,4677Z,4690Z,4711Z,4719Z,4721Z,4722Z,4723Z,4724Z,4725Z,4726Z,4729Z,"
            lStrList += "4730Z,4741Z,4742Z,4743Z,4751Z,4752Z,4753Z,4754Z,4759Z,4761Z,4762Z,4763Z,4764Z,4765Z,4771Z,4772Z,4773Z,4774Z,4775Z,"
            lStrList += "4776Z,4777Z,4778Z,4779Z,4781Z,4782Z,4789Z,4791Z,4799Z,4910Z,4920Z,4931Z,4932Z,4939Z,4941Z,4942Z,4950A,4950B,5010Z,"
            lStrList += "5020Z,5030Z,5040Z,5110Z,5121Z,5122Z,5210A,5210B,5221Z,5222A,5222B,5223Z,5224A,5224B,5224C,5229A,5229B,5229C,5310Z,"
            lStrList += "5320Z,5510Z,5520Z,5530Z,5590Z,5610A,5610B,5621Z,5629Z,5630Z,5811Z,5812Z,5813Z,5814Z,5819Z,5821Z,5829Z,5911Z,5912Z,"
            lStrList += "5913Z,5914Z,5920Z,6010Z,6020Z,6110Z,6120Z,6130Z,6190Z,6201Z,6202Z,6203Z,6209Z,6311Z,6312Z,6391Z,6399Z,6411Z,6419Z,"
            lStrList += "6420Z,6430Z,6491Z,6492Z,6499Z,6511Z,6512Z,6520Z,6530Z,6611Z,6612Z,6619Z,6621Z,6622Z,6629Z,6630Z,6810Z,6820Z,6831Z,"
            lStrList += "6832Z,6910Z,6920Z,7010Z,7021Z,7022Z,7111Z,7112Z,7120A,7120B,7211Z,7219Z,7220Z,7311Z,7312A,7312B,7312C,7312D,7320Z,"
            lStrList += "7410Z,7420Z,7430Z,7490Z,7500Z,7711Z,7712Z,7721Z,7722Z,7729Z,7731Z,7732Z,7733Z,7734Z,7735Z,7739Z,7740Z,7810Z,7820Z,"
            lStrList += "7830Z,7911A,7911B,7912Z,7990A,7990B,7990C,8010Z,8020Z,8030Z,8110Z,8121Z,8122Z,8129Z,8130Z,8211Z,8219Z,8220Z,8230Z,"
            lStrList += "8291Z,8292Z,8299Z,8411Z,8412Z,8413Z,8421Z,8422Z,8423Z,8424Z,8425Z,8430Z,8510Z,8520Z,8531A,8531B,8532A,8532B,8532C,"
            lStrList += "8532D,8541A,8541B,8541C,8542Z,8551Z,8552Z,8553Z,8559A,8559B,8560Z,8610Z,8621Z,8622Z,8623Z,8690A,8690B,8690C,8690D,"
            lStrList += "8690E,8710Z,8720Z,8730Z,8790Z,8810Z,8891Z,8899Z,9001Z,9002Z,9003Z,9004Z,9101A,9101B,9102Z,9103Z,9104Z,9200Z,9311Z,"
            lStrList += "9312Z,9313Z,9319Z,9321Z,9329Z,9411Z,9412Z,9420Z,9491Z,9492Z,9499Z,9511Z,9512Z,9521Z,9522Z,9523Z,9524Z,9525Z,9529Z,"
            lStrList += "9601Z,9602Z,9603Z,9604Z,9609Z,9700Z,9810Z,9820Z,9900Z"
            Return lStrList
        End Get

    End Property

End Class
