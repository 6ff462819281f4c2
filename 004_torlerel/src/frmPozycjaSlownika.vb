' Edits one dictionary entry (a contractor or person): its address and tax identifiers, bank and
' payment details, web-access login, member-department data, third-party role and identifier, and
' its child lists of e-mail addresses and bank accounts. The frmBaseDbItem overrides split the
' work: PVFillForm copies the item into the controls, PVValidateForm checks the controls,
' PVFillObject writes them back, and PVKlawisze recomputes which controls are enabled. Nearly
' every change handler ends in PVKlawisze, and PVKlawisze runs PVValidateForm, so OK and Save stay
' enabled only while the input is valid. The e-mail and bank-account collections are changed
' directly on the item through child forms, and FillListVAdresyEmail and FillListVRachunki then
' rebuild their list views from those collections.
Option Explicit On

Public NotInheritable Class frmPozycjaSlownika
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Holds the most recently opened bank-account form. WithEvents routes its PVFormEvent to
    ''' fRachunekBankowy_PVFormEvent. Each new open reassigns the field, which unhooks the earlier
    ''' instance, so only the latest form's OK and close events reach this form.
    ''' </summary>
    Private WithEvents fRachunekBankowy As frmRachunekBankowyPozycjiSlownika

    Private Sub frmPozycjaSlownika_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Copies every property of the item into its control. Several lookups run first: the country
    ''' collection is loaded here so that PVValidateForm can later resolve the selected country
    ''' through ObjApp.Kraje.ItemById.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        ObjApp.Kraje.FillCollection(True)

        ' Users without any member-department role lose the whole tab. Its controls still exist
        ' and are still read and written by PVFillObject.
        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) = False Then Tab.TabPages.Remove(TabPageCzl)

        ' The caption is built from the type's friendly name, the parent dictionary's name in
        ' parentheses, and the entry's name.
        Me.Text = lDbPozycjaSlownika.FriendName() & "  (" & CType(lDbPozycjaSlownika.Parent, CBaseDbObjectItem).Nazwa & ") " & lDbPozycjaSlownika.Nazwa

        TxtNrWSlowniku.Text = CStr(lDbPozycjaSlownika.NrWSlowniku)
        TxtSort.Text = CStr(lDbPozycjaSlownika.Sort)
        TxtNazwaSlownika.Text = CType(lDbPozycjaSlownika.Parent, CBaseDbObjectItem).Nazwa
        TxtNazwa.Text = lDbPozycjaSlownika.Nazwa
        'CboKraj
        If IsNothing(lDbPozycjaSlownika.Kraj) = False Then
            ' Preselects the stored country by its Id. With no stored country the combo is filled
            ' with nothing selected, and PVValidateForm then blocks saving until one is chosen.
            ObjApp.FillAnyCbo(CboKraj, "SELECT * FROM tbKraje ORDER BY Nazwa", New CListItem(lDbPozycjaSlownika.Kraj.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboKraj, "SELECT * FROM tbKraje ORDER BY Nazwa", Nothing, Nothing)
        End If
        TxtMiejscowosc.Text = lDbPozycjaSlownika.Miejscowosc
        TxtUlica.Text = lDbPozycjaSlownika.Ulica
        TxtPoczta.Text = lDbPozycjaSlownika.Poczta
        ChkVat.Checked = lDbPozycjaSlownika.Vat
        TxtNip.Text = lDbPozycjaSlownika.Nip
        TxtKodVatEu.Text = lDbPozycjaSlownika.KodVatEu
        TxtKodTIN.Text = lDbPozycjaSlownika.KodTIN
        If IsNothing(lDbPozycjaSlownika.RachunekBankowyZ) = False Then
            ObjApp.FillAnyCbo(CboRachunekBankowyZ, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(lDbPozycjaSlownika.RachunekBankowyZ.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboRachunekBankowyZ, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If
        ' Applies only to a new entry (Id 0) with no stored account. The first listed account is
        ' chosen as a default, so the required-selection check in PVValidateForm passes without
        ' user action. When the table is empty the combo stays unselected.
        If lDbPozycjaSlownika.Id = 0 And IsNothing(CboRachunekBankowyZ.SelectedItem) And CboRachunekBankowyZ.Items.Count > 0 Then CboRachunekBankowyZ.SelectedIndex = 0
        ChkAktywny.Checked = lDbPozycjaSlownika.Akt = CApp.YesNo.Yes
        ' Builds the bank-account list before the rest of the fields are filled. Its closing
        ' PVKlawisze call therefore runs against partly filled controls, and later handler calls
        ' refresh the state again.
        FillListVRachunki()
        ChkINet.Checked = lDbPozycjaSlownika.INet = CApp.YesNo.Yes
        TxtTelefon.Text = lDbPozycjaSlownika.Telefon
        TxtFax.Text = lDbPozycjaSlownika.Fax
        TxtEmail.Text = lDbPozycjaSlownika.Email
        TxtOpis.Text = lDbPozycjaSlownika.Opis
        TxtRachBankowyWypl.Text = lDbPozycjaSlownika.NrKontaBankowego
        TxtINetUserName.Text = lDbPozycjaSlownika.INetUserName
        TxtINetPwd.Text = lDbPozycjaSlownika.INetPwd
        ' The stored password is copied into the confirmation box too, so the equality check in
        ' PVValidateForm passes for an unchanged existing entry.
        TxtINetPwd2.Text = lDbPozycjaSlownika.INetPwd
        ' The displayed login is the concatenation of the license owner's code, the register's
        ' code and the user name. For example, codes "AB" and "01" with user name "jan" give
        ' "AB01jan". PVKlawisze recomputes it as the user name is edited.
        TxtLogin.Text = ObjApp.LicenseOwner.INetKod & ObjApp.Ewidencja.INetKod & lDbPozycjaSlownika.INetUserName
        CboBankNazwa.Text = lDbPozycjaSlownika.BankNazwa
        TxtBankUlica.Text = lDbPozycjaSlownika.BankUlica
        TxtBankPoczta.Text = lDbPozycjaSlownika.BankPoczta
        ChkBankSendInfo.Checked = lDbPozycjaSlownika.BankSendInfo = CApp.YesNo.Yes
        ChkEmailSendOplaty.Checked = lDbPozycjaSlownika.EmailSendOplaty = CApp.YesNo.Yes
        TxtTelefonKomorkowySms.Text = lDbPozycjaSlownika.TelefonKomorkowySms

        'Dzial Czlonkowski
        TxtPesel.Text = lDbPozycjaSlownika.Pesel
        ' Setting Checked can raise ChkCzlonek_CheckedChanged. That handler refills
        ' CboRodzajCzlonka with nothing selected, so the fill below must come after this line to
        ' restore the stored member type.
        ChkCzlonek.Checked = lDbPozycjaSlownika.Czlonek = CApp.YesNo.Yes
        If lDbPozycjaSlownika.Czlonek = CApp.YesNo.Yes And IsNothing(lDbPozycjaSlownika.RodzajCzlonka) = False Then
            ObjApp.FillAnyCbo(CboRodzajCzlonka, "SELECT Id, Nazwa FROM tbRodzajeCzlonkow ORDER BY Id", New CListItem(lDbPozycjaSlownika.RodzajCzlonka.Id, lDbPozycjaSlownika.RodzajCzlonka.Nazwa), Nothing)
        End If
        ' Set after ChkCzlonek, because unchecking ChkCzlonek in its handler also clears this box.
        ChkCzlSkreslony.Checked = lDbPozycjaSlownika.CzlSkreslony = CApp.YesNo.Yes
        DtCzlDataPrzyjecia.Value = lDbPozycjaSlownika.CzlDataPrzyjecia
        DtCzlDataSkreslenia.Value = lDbPozycjaSlownika.CzlDataSkreslenia
        TxtCzlNumer.Text = lDbPozycjaSlownika.CzlNumer
        TxtCzlPodstawaPrzyjecia.Text = lDbPozycjaSlownika.CzlPodstawaPrzyjecia
        TxtCzlPodstawaSkreslenia.Text = lDbPozycjaSlownika.CzlPodstawaSkreslenia
        TxtCzlInfDod.Text = lDbPozycjaSlownika.CzlInfDod

        TxtInfoLokal.Text = lDbPozycjaSlownika.InfoLokal
        ChkEksportDokSprz.Checked = lDbPozycjaSlownika.EksportDokSprz = CApp.YesNo.Yes
        ChkPodmiotPowiazany.Checked = lDbPozycjaSlownika.PodmiotPowiazany = CApp.YesNo.Yes
        ChkJST.Checked = lDbPozycjaSlownika.JST = CApp.YesNo.Yes
        ChkGV.Checked = lDbPozycjaSlownika.GV = CApp.YesNo.Yes
        TxtIDWew.Text = lDbPozycjaSlownika.IDWew

        ' Both combos are filled by CKsefEnums with the stored enum value passed in. PVFillObject
        ' later casts the selected CListItem Id back to the same enum types.
        CKsefEnums.FillCboPodmiot3Rola(CboPodmiot3Rola, lDbPozycjaSlownika.Podmiot3Rola)
        CKsefEnums.FillCboPodmiot3RodzajIden(CboPodmiot3RodzajIden, lDbPozycjaSlownika.Podmiot3RodzajIden)

        FillListVAdresyEmail()
    End Sub

    ''' <summary>
    ''' Writes the controls back onto the item. It relies on PVValidateForm having passed: TxtSort
    ''' must convert with CInt, and CboKraj and CboRachunekBankowyZ must have a selection, or the
    ''' casts here fail.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        ' CInt rounds a fractional entry to an integer. For example, "2.5" becomes 2 under
        ' banker's rounding, and the range check in PVValidateForm keeps the value inside Integer.
        lDbPozycjaSlownika.Sort = CInt(TxtSort.Text)
        lDbPozycjaSlownika.Nazwa = TxtNazwa.Text
        ' Only the Id is carried over. A new CKraj is built from the selected list item rather
        ' than reusing the collection object.
        lDbPozycjaSlownika.Kraj = New CKraj(CType(CboKraj.SelectedItem, CListItem).Id)
        lDbPozycjaSlownika.Miejscowosc = TxtMiejscowosc.Text
        lDbPozycjaSlownika.Ulica = TxtUlica.Text
        lDbPozycjaSlownika.Poczta = TxtPoczta.Text
        lDbPozycjaSlownika.Vat = ChkVat.Checked
        lDbPozycjaSlownika.Nip = TxtNip.Text
        ' Both codes are stored uppercase, and the TIN code is also trimmed. The NIP is stored
        ' exactly as typed.
        lDbPozycjaSlownika.KodVatEu = UCase(TxtKodVatEu.Text)
        lDbPozycjaSlownika.KodTIN = UCase(Trim(TxtKodTIN.Text))
        ' Check boxes map to the CApp.YesNo values. IIf returns an Object, so CInt converts it for
        ' the integer property.
        lDbPozycjaSlownika.Akt = CInt(IIf(ChkAktywny.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.RachunekBankowyZ = New CRachunekBankowy(CType(CboRachunekBankowyZ.SelectedItem, CListItem).Id)
        lDbPozycjaSlownika.Telefon = TxtTelefon.Text
        lDbPozycjaSlownika.Fax = TxtFax.Text
        lDbPozycjaSlownika.Email = TxtEmail.Text

        lDbPozycjaSlownika.NrKontaBankowego = TxtRachBankowyWypl.Text
        lDbPozycjaSlownika.Opis = TxtOpis.Text
        lDbPozycjaSlownika.INet = CInt(IIf(ChkINet.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.INetUserName = TxtINetUserName.Text
        lDbPozycjaSlownika.INetPwd = TxtINetPwd.Text

        lDbPozycjaSlownika.BankNazwa = CboBankNazwa.Text
        lDbPozycjaSlownika.BankUlica = TxtBankUlica.Text
        lDbPozycjaSlownika.BankPoczta = TxtBankPoczta.Text
        lDbPozycjaSlownika.BankSendInfo = CInt(IIf(ChkBankSendInfo.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.EmailSendOplaty = CInt(IIf(ChkEmailSendOplaty.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.TelefonKomorkowySms = TxtTelefonKomorkowySms.Text

        'Dzial Czlonkowski
        lDbPozycjaSlownika.Pesel = TxtPesel.Text
        lDbPozycjaSlownika.Czlonek = CInt(IIf(ChkCzlonek.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        ' A member type is kept only for members. Unchecking ChkCzlonek clears it to Nothing,
        ' whatever the combo still shows.
        If lDbPozycjaSlownika.Czlonek = CApp.YesNo.Yes Then
            lDbPozycjaSlownika.RodzajCzlonka = New CRodzajCzlonka(CType(CboRodzajCzlonka.SelectedItem, CListItem).Id)
        Else
            lDbPozycjaSlownika.RodzajCzlonka = Nothing
        End If
        lDbPozycjaSlownika.CzlSkreslony = CInt(IIf(ChkCzlSkreslony.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.CzlDataPrzyjecia = DtCzlDataPrzyjecia.Value
        lDbPozycjaSlownika.CzlDataSkreslenia = DtCzlDataSkreslenia.Value
        lDbPozycjaSlownika.CzlNumer = TxtCzlNumer.Text
        lDbPozycjaSlownika.CzlPodstawaPrzyjecia = TxtCzlPodstawaPrzyjecia.Text
        lDbPozycjaSlownika.CzlPodstawaSkreslenia = TxtCzlPodstawaSkreslenia.Text
        lDbPozycjaSlownika.CzlInfDod = TxtCzlInfDod.Text

        lDbPozycjaSlownika.InfoLokal = TxtInfoLokal.Text
        lDbPozycjaSlownika.EksportDokSprz = CInt(IIf(ChkEksportDokSprz.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.PodmiotPowiazany = CInt(IIf(ChkPodmiotPowiazany.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.JST = CInt(IIf(ChkJST.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.GV = CInt(IIf(ChkGV.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        lDbPozycjaSlownika.IDWew = TxtIDWew.Text
        lDbPozycjaSlownika.Podmiot3Rola = CType(CType(CboPodmiot3Rola.SelectedItem, CListItem).Id, CKsefEnums.EPodmiot3Rola)
        lDbPozycjaSlownika.Podmiot3RodzajIden = CType(CType(CboPodmiot3RodzajIden.SelectedItem, CListItem).Id, CKsefEnums.EPodmiot3RodzajIden)
    End Sub

    ''' <summary>
    ''' Returns a failing CRet on the first rule broken. Because PVKlawisze calls it on every
    ''' change, it must stay free of side effects and prompts.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lDbKraj As CKraj
        Dim lBResult As Boolean = True

        ' Both tests are needed: IsNumeric rejects text, and the magnitude test rejects numbers
        ' such as 3000000000 that would overflow CInt in PVFillObject.
        If IsNumeric(TxtSort.Text) = False OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then Return New CRet(False)
        If Trim(TxtNazwa.Text) = "" Then Return New CRet(False)
        If IsNothing(CboKraj.SelectedItem) Then Return New CRet(False)
        If IsNothing(CboRachunekBankowyZ.SelectedItem) Then Return New CRet(False)
        ' Web-access credentials are required only when web access is checked. The password and
        ' its confirmation are compared after trimming both.
        If ChkINet.Checked Then
            If Trim(TxtINetUserName.Text) = "" Then Return New CRet(False)
            If Trim(TxtINetPwd.Text) = "" Then Return New CRet(False)
            If Trim(TxtINetPwd.Text) <> Trim(TxtINetPwd2.Text) Then Return New CRet(False)
        End If
        ' For members, a number, an admission basis and a member type are required. For struck-off
        ' members, a strike-off basis is also required.
        If ChkCzlonek.Checked Then
            If Trim(TxtCzlNumer.Text) = "" Then Return New CRet(False)
            If Trim(TxtCzlPodstawaPrzyjecia.Text) = "" Then Return New CRet(False)
            If IsNothing(CboRodzajCzlonka.SelectedItem) Then Return New CRet(False)
        End If
        If ChkCzlSkreslony.Checked Then
            If Trim(TxtCzlPodstawaSkreslenia.Text) = "" Then Return New CRet(False)
        End If
        If ChkJST.Checked Or ChkGV.Checked Then

        End If
        ' An Id that is not in ObjApp.Kraje (loaded in PVFillForm) fails validation through the
        ' Else branch below.
        lDbKraj = ObjApp.Kraje.ItemById(CType(CboKraj.SelectedItem, CListItem).Id)
        If IsNothing(lDbKraj) = False Then
            ' Only country code "PL" has a NIP rule. Entering "BRAK" in any letter case skips the
            ' check digit test, and every other country accepts any NIP text.
            Select Case lDbKraj.Kod
                Case "PL"
                    'sprawdzenie numer dla kraju polska na poprawoność cyfry kontrolnej
                    If UCase(TxtNip.Text) = "BRAK" Then
                    Else
                        If CApp.ValidateNip(TxtNip.Text) = False Then Return New CRet(False)
                    End If
                Case Else
            End Select
        Else
            Return New CRet(False)
        End If
        ' A role Id of 0 means no third party, so no identifier check is made. Otherwise the
        ' identifier kind picks what must validate: the NIP, or the internal ID in TxtIDWew. This
        ' NIP check runs regardless of country, so "BRAK" does not pass it.
        If Not IsNothing(CboPodmiot3Rola.SelectedItem) Then
            If CType(CboPodmiot3Rola.SelectedItem, CListItem).Id <> 0 Then
                Select Case CType(CType(CboPodmiot3RodzajIden.SelectedItem, CListItem).Id, CKsefEnums.EPodmiot3RodzajIden)
                    Case CKsefEnums.EPodmiot3RodzajIden.Nip
                        If CApp.ValidateNip(TxtNip.Text) = False Then Return New CRet(False)
                    Case CKsefEnums.EPodmiot3RodzajIden.IDWew
                        If CApp.ValidateIDWew(TxtIDWew.Text) = False Then Return New CRet(False)
                End Select
            End If
        End If
        Return New CRet(lBResult)
    End Function

    ''' <summary>
    ''' Derives enabled and read-only states from the item and the controls. It is called after
    ''' fills and from most change handlers, and it ends by gating OK and Save on PVValidateForm.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item
        Dim lBEnable As Boolean

        ' The account list and its toolbar work only once the entry has been saved and has an Id.
        ' Open and Delete also need exactly one selected row, because they index SelectedItems(0).
        TBarRach.Enabled = lDbPozycjaSlownika.Id <> 0
        ListVRach.Enabled = lDbPozycjaSlownika.Id <> 0
        TBarRachOpen.Enabled = ListVRach.SelectedItems.Count = 1
        TBarRachDelete.Enabled = ListVRach.SelectedItems.Count = 1
        TBarRachGen.Enabled = lDbPozycjaSlownika.Id <> 0

        CtxMnuAdresyEmailOpen.Enabled = ListVAdresyEmail.SelectedItems.Count = 1
        CtxMnuAdresyEmailDelete.Enabled = ListVAdresyEmail.SelectedItems.Count = 1

        TxtLogin.ReadOnly = True
        ' Keeps the read-only login and password preview in sync with the editable fields. The
        ' code prefix is the same one built in PVFillForm.
        TxtLogin.Text = ObjApp.LicenseOwner.INetKod & ObjApp.Ewidencja.INetKod & TxtINetUserName.Text
        TxtLoginPwd.Text = TxtINetPwd.Text
        TxtLoginPwd.ReadOnly = True
        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) = True Then
            BtReSetPwd.Enabled = TxtLogin.Text <> "" And TxtINetPwd.Text = TxtINetPwd2.Text
            TxtINetUserName.Enabled = True
            TxtINetPwd.Enabled = ChkINet.Checked
            TxtINetPwd2.Enabled = ChkINet.Checked
            TxtLogin.Enabled = ChkINet.Checked
            ChkPokazHaslo.Enabled = ChkINet.Checked
            ' Auto-generation is offered only for a saved entry with a name, web access checked,
            ' and both user name and password still empty. This way existing credentials are never
            ' overwritten by it.
            BtINetGenAuto.Enabled = ChkINet.Checked And Trim(TxtNazwa.Text) <> "" And TxtINetUserName.Text = "" And TxtINetPwd.Text = "" And lDbPozycjaSlownika.Id > 0
        Else
            BtReSetPwd.Enabled = False
            ChkINet.Enabled = False
            TxtINetUserName.Enabled = False
            TxtINetPwd.Enabled = False
            TxtINetPwd2.Enabled = False
            TxtLogin.Enabled = False
            ChkPokazHaslo.Enabled = False
            BtINetGenAuto.Enabled = False
        End If
        ' These two lines run after the role branch above, so the final Enabled state of
        ' TxtINetUserName and BtReSetPwd follows ChkINet alone.
        TxtINetUserName.Enabled = ChkINet.Checked
        BtReSetPwd.Enabled = ChkINet.Checked
        ' Member fields follow ChkCzlonek. The strike-off date and basis follow ChkCzlSkreslony,
        ' which itself can be changed only for members.
        CboRodzajCzlonka.Enabled = ChkCzlonek.Checked
        TxtCzlNumer.Enabled = ChkCzlonek.Checked
        DtCzlDataPrzyjecia.Enabled = ChkCzlonek.Checked
        TxtCzlPodstawaPrzyjecia.Enabled = ChkCzlonek.Checked
        TxtPesel.Enabled = ChkCzlonek.Checked
        TxtCzlInfDod.Enabled = ChkCzlonek.Checked
        ChkCzlSkreslony.Enabled = ChkCzlonek.Checked
        DtCzlDataSkreslenia.Enabled = ChkCzlSkreslony.Checked
        TxtCzlPodstawaSkreslenia.Enabled = ChkCzlSkreslony.Checked

        ' A REGON lookup is offered only when the NIP text is exactly 10 characters long.
        BtImportFromRegon.Enabled = Len(TxtNip.Text) = 10

        If Not IsNothing(CboPodmiot3Rola.SelectedItem) Then
            ' The identifier-kind combo is active only when a third-party role other than Id 0 is
            ' chosen.
            CboPodmiot3RodzajIden.Enabled = CType(CboPodmiot3Rola.SelectedItem, CListItem).Id <> 0
            TxtIDWew.Enabled = CType(CboPodmiot3RodzajIden.SelectedItem, CListItem).Id = 2
        End If


        lBEnable = PVValidateForm.BResult
        BtOk.Enabled = lBEnable
        BtSave.Enabled = lBEnable
    End Sub

    ''' <summary>
    ''' Handles the e-mail address commands here, and applies a duplicate-NIP check before passing
    ''' OK and Save to the base class. Every other tag goes straight to the base. The e-mail cases
    ''' end at the final Return New CRet.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lOpenDw As frmAdresEmailPozycjiSlownika
        Dim lDbAdresEmail As CAdresEmailPozycjiSlownika

        Dim lRet As New CRet
        Dim lDtLista As DataTable

        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        Select Case lStrTag
            ' The new address is created with the entry as its owner and edited modally. It is
            ' added to AdresyEmail only when the dialog returns OK, and the list is then rebuilt
            ' with the new row selected by its Index.
            Case "ADDADRESEMAIL"
                lDbAdresEmail = New CAdresEmailPozycjiSlownika(lDbPozycjaSlownika)
                lOpenDw = New frmAdresEmailPozycjiSlownika
                lOpenDw.PVSetItem(lDbAdresEmail)
                If lOpenDw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lDbAdresEmail = lOpenDw.Item
                    lDbPozycjaSlownika.AdresyEmail.Add(lDbAdresEmail)
                    FillListVAdresyEmail(lDbAdresEmail.Index)
                End If
                lOpenDw.Dispose()
            Case "OPENADRESEMAIL"
                ' The list view rows are built in collection order by FillListVAdresyEmail, so the
                ' selected row's Index addresses the same element in AdresyEmail.
                lDbAdresEmail = lDbPozycjaSlownika.AdresyEmail.Item(ListVAdresyEmail.SelectedItems(0).Index)
                lOpenDw = New frmAdresEmailPozycjiSlownika
                lOpenDw.PVSetItem(lDbAdresEmail)
                If lOpenDw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lDbAdresEmail = lOpenDw.Item
                    lDbPozycjaSlownika.AdresyEmail.Item(lDbAdresEmail.Index) = lDbAdresEmail
                    FillListVAdresyEmail(lDbAdresEmail.Index)
                End If
                lOpenDw.Dispose()
            Case "DELETEADRESEMAIL"
                If MsgBox("Usunąć adres zaznaczony element?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie adresu e-mail") = MsgBoxResult.Yes Then
                    ' The removal happens only in the in-memory collection, and the list is
                    ' rebuilt with nothing selected.
                    lDbPozycjaSlownika.AdresyEmail.Remove(lDbPozycjaSlownika.AdresyEmail.Item(ListVAdresyEmail.SelectedItems(0).Index))
                    FillListVAdresyEmail()
                End If
            Case "OK", "SAVE"
                ' Only new entries marked VAT with a non-empty NIP are checked against existing
                ' entries. Doubled single quotes keep the NIP inside the SQL literal. The prompt
                ' defaults to No, and answering No returns a failing CRet without saving.
                If lDbPozycjaSlownika.Id = 0 And ChkVat.Checked And Trim(TxtNip.Text) <> "" Then
                    lDtLista = ObjApp.Db.GetDataTableBySql("SELECT Id FROM tbPozycjeSlownikow WHERE Nip = '" & Replace(Trim(TxtNip.Text), "'", "''") & "'")
                    If lDtLista.Rows.Count > 0 Then
                        If MsgBox("Kontrahent/osoba z takim numerem nip już istnieje. Czy mimo to chcesz wprowadzić nowego kontrahenta / osobę?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "Nowy kontrahent / osoba") = MsgBoxResult.Yes Then
                            Return MyBase.PVButtonClick(lStrTag)
                        Else
                            Return New CRet(False)
                        End If
                    Else
                        Return MyBase.PVButtonClick(lStrTag)
                    End If
                Else
                    Return MyBase.PVButtonClick(lStrTag)
                End If
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return New CRet
    End Function

    ''' <summary>
    ''' Rebuilds the e-mail list view from AdresyEmail. Each row shows the address, the name, and T
    ''' or N for consent. When lSelectedIndex names an existing row, that row is selected and
    ''' focused.
    ''' </summary>
    Private Sub FillListVAdresyEmail(Optional ByVal lSelectedIndex As Integer = -1)
        Dim lDbAdresEmailPozycjiSlownika As CAdresEmailPozycjiSlownika
        Dim lLVItem As ListViewItem = Nothing

        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        ListVAdresyEmail.Items.Clear()

        For Each lDbAdresEmailPozycjiSlownika In lDbPozycjaSlownika.AdresyEmail
            lLVItem = ListVAdresyEmail.Items.Add(lDbAdresEmailPozycjiSlownika.Email)
            lLVItem.SubItems.Add(lDbAdresEmailPozycjiSlownika.Nazwa)
            If lDbAdresEmailPozycjiSlownika.Zgoda = CApp.YesNo.Yes Then
                lLVItem.SubItems.Add("T")
            Else
                lLVItem.SubItems.Add("N")
            End If
            lLVItem.ImageIndex = 0

            ' The check runs inside the loop, so the row is selected as soon as it has been added.
            ' Later iterations select it again.
            If lSelectedIndex >= 0 And ListVAdresyEmail.Items.Count - 1 >= lSelectedIndex Then
                ListVAdresyEmail.Items(lSelectedIndex).Selected = True
                ListVAdresyEmail.Items(lSelectedIndex).Focused = True
            End If
            PVKlawisze()
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the bank-account list from RachunkiBankowe. A row can be selected by account Id
    ''' while the rows are added, or by position after the loop. With both left at -1, nothing is
    ''' selected.
    ''' </summary>
    Private Sub FillListVRachunki(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
        Dim lLVItem As ListViewItem
        Dim lDbRachunekBankowyPozycjiSlownika As CRachunekBankowyPozycjiSlownika

        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        ListVRach.Items.Clear()

        For Each lDbRachunekBankowyPozycjiSlownika In lDbPozycjaSlownika.RachunkiBankowe
            lLVItem = ListVRach.Items.Add(lDbRachunekBankowyPozycjiSlownika.RachunekBankowy.Nazwa)
            lLVItem.SubItems.Add(lDbRachunekBankowyPozycjiSlownika.NrRachunku)
            ' The third column shows "Auto" for accounts flagged Auto and "Ręczny" for all others.
            If lDbRachunekBankowyPozycjiSlownika.Auto = CApp.YesNo.Yes Then
                lLVItem.SubItems.Add("Auto")
            Else
                lLVItem.SubItems.Add("Ręczny")
            End If
            lLVItem.ImageIndex = 0

            If lId >= 0 Then
                If lDbRachunekBankowyPozycjiSlownika.Id = lId Then
                    lLVItem.Selected = True
                    lLVItem.Focused = True
                End If
            End If
        Next
        If lIndex >= 0 And ListVRach.Items.Count - 1 >= lIndex Then
            ListVRach.Items(lIndex).Selected = True
            ListVRach.Items(lIndex).Focused = True
        End If
        PVKlawisze()
    End Sub

    Private Sub ChkVat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkVat.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboKraj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboKraj.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Stores the chosen account on the item as soon as the selection changes, not only in
    ''' PVFillObject. An empty selection leaves the stored account unchanged.
    ''' </summary>
    Private Sub CboRachunekBankowyZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        If IsNothing(CboRachunekBankowyZ.SelectedItem) = False Then lDbPozycjaSlownika.RachunekBankowyZ = New CRachunekBankowy(CType(CboRachunekBankowyZ.SelectedItem, CListItem).Id)

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button's Tag. Open and delete act on the single selected row,
    ''' which PVKlawisze guarantees by enabling them only then.
    ''' </summary>
    Private Sub TBarRach_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarRach.ButtonClick
        Dim lMsgBoxResult As MsgBoxResult = MsgBoxResult.Yes
        Dim lDbRachunekBankowyPozycjiSlownika As CRachunekBankowyPozycjiSlownika
        Dim lRet As CRet

        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        Select Case CStr(e.Button.Tag)
            Case "OPENRACHUNEK"
                lDbRachunekBankowyPozycjiSlownika = lDbPozycjaSlownika.RachunkiBankowe.Item(ListVRach.SelectedItems(0).Index)
                ' The account form opens non-modally. Its OK result comes back later through
                ' fRachunekBankowy_PVFormEvent, not through a return value here.
                fRachunekBankowy = New frmRachunekBankowyPozycjiSlownika
                fRachunekBankowy.Item = lDbRachunekBankowyPozycjiSlownika
                fRachunekBankowy.Show()
                fRachunekBankowy.PVSetFocus("DEFAULT")
            Case "DELETERACHUNEK"
                If MsgBox("Usunąć zaznaczony rachunek ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' The list is rebuilt even when the user declines, and the current selection
                    ' is lost either way.
                    lDbRachunekBankowyPozycjiSlownika = CType(lDbPozycjaSlownika.RachunkiBankowe.Item(ListVRach.SelectedItems(0).Index), CRachunekBankowyPozycjiSlownika)
                    lDbPozycjaSlownika.RachunkiBankowe.Remove(lDbRachunekBankowyPozycjiSlownika)
                End If
                FillListVRachunki()
            Case "NEWRACHUNKIAUTO"
                ' With no existing accounts, lMsgBoxResult keeps its default of Yes and assignment
                ' goes ahead without a prompt. The style flags OkCancel (1) and AbortRetryIgnore
                ' (2) combine to 3, the YesNoCancel button set, so Cancel falls through both cases
                ' and nothing happens.
                If lDbPozycjaSlownika.RachunkiBankowe.Count > 0 Then
                    lMsgBoxResult = MsgBox("Usunąć istniejące rachunki?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Automatyczne przypisywanie rachunków bankowych")
                End If
                Select Case lMsgBoxResult
                    Case MsgBoxResult.Yes
                        ' The two branches differ only in the CApp.YesNo flag passed with the
                        ' register type. It is chosen by the user's answer to "Usunąć istniejące
                        ' rachunki?". A failing CRet is shown as information, and the list is
                        ' rebuilt in both outcomes.
                        lRet = lDbPozycjaSlownika.PrzypiszRachunkiBankowe(ObjApp.Ewidencja.TypEwidencji, CApp.YesNo.Yes)
                        If lRet.BResult = False Then lRet.MessageBox("Automatyczne przypisywanie rachunków bankowych", MsgBoxStyle.Information)
                        FillListVRachunki()
                    Case MsgBoxResult.No
                        lRet = lDbPozycjaSlownika.PrzypiszRachunkiBankowe(ObjApp.Ewidencja.TypEwidencji, CApp.YesNo.No)
                        If lRet.BResult = False Then lRet.MessageBox("Automatyczne przypisywanie rachunków bankowych", MsgBoxStyle.Information)
                        FillListVRachunki()
                End Select
        End Select
        PVKlawisze()
    End Sub

    Private Sub ListVRach_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVRach.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Receives events from the account form opened in TBarRach_ButtonClick.
    ''' </summary>
    Private Sub fRachunekBankowy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fRachunekBankowy.PVFormEvent
        Dim lDbRachunekBankowyPozycjiSlownika As CRachunekBankowyPozycjiSlownika

        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lDbRachunekBankowyPozycjiSlownika = CType(e.Item, CRachunekBankowyPozycjiSlownika)
                ' An Index below zero marks an account that is not in the collection yet, so it is
                ' added. Otherwise it replaces the element at its Index.
                If lDbRachunekBankowyPozycjiSlownika.Index < 0 Then
                    lDbPozycjaSlownika.RachunkiBankowe.Add(lDbRachunekBankowyPozycjiSlownika)
                Else
                    lDbPozycjaSlownika.RachunkiBankowe.Item(lDbRachunekBankowyPozycjiSlownika.Index) = lDbRachunekBankowyPozycjiSlownika
                End If
                FillListVRachunki(lDbRachunekBankowyPozycjiSlownika.Index)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field on close unhooks the closed form, so its events stop reaching
                ' this handler.
                fRachunekBankowy = Nothing
        End Select
        PVKlawisze()
    End Sub

    Private Sub ChkINet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkINet.CheckedChanged
        Dim lRet As CRet

        ' PVFilling keeps form loading from running the ELVONIX configuration check for items already
        ' marked for web access.
        If PVFilling = False And ChkINet.Checked = True Then
            lRet = ObjApp.IsElvonixConfig
            If lRet.BResult = False Then
                MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                ' The list of configuration problems from IsElvonixConfig is shown in a separate
                ' non-modal window.
                Dim lFrmInfoList As New torlerel.frmInfoList

                lFrmInfoList.Item = lRet.InfoItems
                lFrmInfoList.Show()
                lFrmInfoList.PVSetFocus("")

                ' Unchecking the box raises this handler again with Checked False. That inner call
                ' skips the configuration test and runs PVKlawisze, so returning here is enough.
                ChkINet.Checked = False
                Return
            End If
        End If

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Fills in a generated user name and password. The password is copied into the confirmation
    ''' box so the match check in PVValidateForm passes at once.
    ''' </summary>
    Private Sub BtINetGenAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtINetGenAuto.Click
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        TxtINetUserName.Text = lDbPozycjaSlownika.GenINetUserName()
        TxtINetPwd.Text = lDbPozycjaSlownika.GenPwd("")
        TxtINetPwd2.Text = TxtINetPwd.Text
        PVKlawisze()
    End Sub

    Private Sub ChkPokazHaslo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPokazHaslo.CheckedChanged
        If ChkPokazHaslo.Checked = True Then
            ' NullChar turns masking off and shows the text in plain form. "*" masks it again, in
            ' all three password boxes together.
            TxtINetPwd.PasswordChar = ControlChars.NullChar
            TxtINetPwd2.PasswordChar = ControlChars.NullChar
            TxtLoginPwd.PasswordChar = ControlChars.NullChar
        Else
            TxtINetPwd.PasswordChar = "*"c
            TxtINetPwd2.PasswordChar = "*"c
            TxtLoginPwd.PasswordChar = "*"c
        End If
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The bank-name list is loaded on first drop-down only. Later drop-downs reuse the items, and
    ''' the text remains free to type.
    ''' </summary>
    Private Sub CboBankNazwa_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBankNazwa.DropDown
        Dim lI As Integer = 1

        If CboBankNazwa.Items.Count = 0 Then
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ObjApp.FillCboBankiPozycjiSlownikow(CboBankNazwa)
            Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub CboBankNazwa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBankNazwa.SelectedIndexChanged
        Dim lCListItem As CListItem = Nothing

        If Not IsNothing(CboBankNazwa.SelectedItem) Then
            lCListItem = CType(CboBankNazwa.SelectedItem, CListItem)
            ' Only list items whose Tag is set carry bank details. Their Tag.Item is a
            ' CBankKontrahenta, whose street and post fields overwrite the two bank address boxes.
            If Not IsNothing(lCListItem.Tag) Then
                TxtBankUlica.Text = CType(lCListItem.Tag.Item, torlerel.CPozycjaSlownika.CBankKontrahenta).BankUlica
                TxtBankPoczta.Text = CType(lCListItem.Tag.Item, torlerel.CPozycjaSlownika.CBankKontrahenta).BankPoczta
            End If
        End If
    End Sub

    ''' <summary>
    ''' PVKlawisze runs first so the member fields change state at once. Unchecking also clears the
    ''' struck-off box and leaves the member-type combo as it is. Checking refills that combo with
    ''' nothing selected, so a member type must be picked again.
    ''' </summary>
    Private Sub ChkCzlonek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCzlonek.CheckedChanged
        PVKlawisze()
        If ChkCzlonek.Checked = False Then
            ChkCzlSkreslony.Checked = False
            Return
        End If
        ObjApp.FillAnyCbo(CboRodzajCzlonka, "SELECT Id, Nazwa FROM tbRodzajeCzlonkow ORDER BY Id", Nothing, Nothing)
    End Sub

    Private Sub ChkCzlSkreslony_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCzlSkreslony.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Works only for a saved entry. The password entered in frmPwd is stored back on
    ''' ObjApp.INetPwd, so the next reset starts with it prefilled, and it is then sent with the
    ''' license owner's code to ElvonixReSetPwd.
    ''' </summary>
    Private Sub BtReSetPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReSetPwd.Click
        Dim lDbPozycjaSlownika As CPozycjaSlownika = Item

        Dim lRet As New CRet

        If lDbPozycjaSlownika.Id > 0 Then
            Dim lFPasswd As New frmPwd
            lFPasswd.MdiParent = Nothing
            lFPasswd.Item = ObjApp.INetPwd
            lFPasswd.AcceptButton = lFPasswd.BtOk
            lFPasswd.CancelButton = lFPasswd.BtClose
            lFPasswd.ShowDialog(Me)
            If lFPasswd.DialogResult = Windows.Forms.DialogResult.OK Then
                ObjApp.INetPwd = CStr(lFPasswd.Item)
                ' A blank password cancels the reset silently, even after OK.
                If Trim(ObjApp.INetPwd) <> "" Then
                    Try
                        Cursor = Cursors.WaitCursor
                        lRet = lDbPozycjaSlownika.ElvonixReSetPwd(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd)
                        Cursor = Cursors.Default
                        If lRet.BResult Then
                            MsgBox("Hasło zostało ustawione.", MsgBoxStyle.OkOnly, "Resetowanie hasła")
                        Else
                            lRet.MessageBox("Resetowanie hasła w ELVONIX", MsgBoxStyle.Information)
                        End If
                    Catch ex As Exception
                        ' The cursor is reset here too, because an exception thrown by
                        ' ElvonixReSetPwd skips the reset inside the Try block.
                        Cursor = Cursors.Default
                        MsgBox("Błąd: " & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Resetowanie hasła w ELVONIX")
                    End Try
                End If
            End If
            lFPasswd.Dispose()
        End If
    End Sub

    Private Sub ListVAdresyEmail_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVAdresyEmail.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Passes the clicked menu item's Tag to PVButtonClick as the command. The context-menu items
    ''' therefore share the ADDADRESEMAIL, OPENADRESEMAIL and DELETEADRESEMAIL cases there.
    ''' </summary>
    Private Sub CtxMnuAdresyEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PVButtonClick(CStr(CType(sender, ToolStripItem).Tag))
    End Sub


    ''' <summary>
    ''' Looks up the NIP in the REGON service and overwrites the name and address fields. On failure
    ''' the returned CRet message is shown and the fields are left unchanged.
    ''' </summary>
    Private Sub BtImportFromRegon_Click(sender As Object, e As EventArgs) Handles BtImportFromRegon.Click
        Dim lRet = New CRet
        Dim lDbPobierzDaneFirmy As New CWebServiceRegon(ObjApp.WebServiceRegonLogin())
        Dim lDaneFirmy = New CWebServiceRegon.CWebServiceRegonDaneFirmy()


        Cursor.Current = Cursors.WaitCursor
        lRet = lDbPobierzDaneFirmy.PobierzDaneFirmy(TxtNip.Text, lDaneFirmy)
        Cursor.Current = Cursors.Default

        If lRet.BResult Then
            TxtNazwa.Text = lDaneFirmy.Nazwa
            TxtMiejscowosc.Text = lDaneFirmy.Miejscowosc
            TxtUlica.Text = lDaneFirmy.Ulica
            ' The street line is built as street, a space, the house number, then "/" and the
            ' unit, each part added only when present. For example, "S", "5" and "3" give "S 5/3".
            ' The postal line is the postcode followed by a space and the post town.
            If lDaneFirmy.NrDomu <> "" Then TxtUlica.Text &= " " & lDaneFirmy.NrDomu
            If lDaneFirmy.NrLokalu <> "" Then TxtUlica.Text &= "/" & lDaneFirmy.NrLokalu
            TxtPoczta.Text = lDaneFirmy.KodPocztowy
            If lDaneFirmy.Poczta <> "" Then TxtPoczta.Text &= " " & lDaneFirmy.Poczta
        Else
            lRet.MessageBox("Pobieranie danych z serwisu REGON", MsgBoxStyle.Information)
        End If

        PVKlawisze()
    End Sub
End Class
