''' <summary>
''' Edit form for a single CKonto account record, built on frmBaseDbItem's fill, validate and save
''' hooks. PVFillForm copies the item's values into the controls and ends with PVKlawisze, and
''' PVFillObject writes the controls back into the same item. PVKlawisze is rerun by nearly every
''' control event. It recomputes which controls are enabled and visible, then calls PVValidateForm
''' so that OK and Save are enabled only while the inputs pass. A shared resource picker held in
''' fZasoby sends the chosen object back through PVFormEvent, which stores it on the item as the
''' account's link.
''' </summary>
Public NotInheritable Class frmKonto
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Held only while the picker is open for this account: assigning it hooks PVFormEvent, and
    ''' setting it to Nothing on close unhooks it.
    ''' </summary>
    Private WithEvents fZasoby As frmZasoby

    ''' <summary>
    ''' Copied from the item's AllowChangeGrupaCechy in PVFillForm; PVKlawisze uses it to gate both
    ''' the group checkbox and its combo.
    ''' </summary>
    Dim mvarBAllowChangeGrupaCech As Boolean

    Public Sub New()
        MyBase.New()
        ' Stays False until PVFillForm reads the real permission from the item.
        mvarBAllowChangeGrupaCech = False
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjectItem As CKonto
        Dim lGraph As Graphics
        Dim lObjRodzajOdsetek As CRodzajOdsetek
        Dim lObjRachunkiBankowe As CRachunekBankowy

        lObjectItem = CType(Item, CKonto)

        mvarBAllowChangeGrupaCech = lObjectItem.AllowChangeGrupaCechy

        ' The parent account number is shown with a trailing hyphen as a prefix, e.g. "201"
        ' becomes "201-"; an empty parent number gives an empty prefix.
        TxtNrKontaNad.Text = CStr(IIf(lObjectItem.NrKontaNad = "", "", lObjectItem.NrKontaNad & "-"))

        If lObjectItem.NrKontaNad <> "" Then
            TxtNrKontaNad.Visible = True
            lGraph = TxtNrKontaNad.CreateGraphics
            ' The width is measured on the number without the hyphen, plus 10 pixels of padding,
            ' so the box fits its text.
            TxtNrKontaNad.Width = CInt(lGraph.MeasureString(lObjectItem.NrKontaNad, TxtNrKontaNad.Font).Width + 10)
            lGraph.Dispose()
        Else
            TxtNrKontaNad.Width = 0
            TxtNrKontaNad.Visible = False
        End If

        ' Moves the number box to sit right after the prefix box, so the two read as one account
        ' number; with no prefix, the width is 0 and the number takes the prefix's place.
        TxtNr.Left = TxtNrKontaNad.Left + TxtNrKontaNad.Width

        ' New records (Id 0) get a proposed next number from the item; saved records show their
        ' stored number.
        If lObjectItem.Id = 0 Then
            TxtNr.Text = CStr(lObjectItem.GetNewNr())
        Else
            TxtNr.Text = CStr(lObjectItem.Nr)
        End If

        TxtNazwa.Text = lObjectItem.Nazwa

        ChkSlownikowe.Checked = lObjectItem.Slownikowe

        CKonto.FillCboTypAKPK(CboTypAPPK, lObjectItem.TypAPPK)

        ChkAktywne.Checked = (lObjectItem.Akt = CApp.YesNo.Yes)

        ChkRozrachunkowe.Checked = lObjectItem.Rozrachunkowe

        ' For settlement accounts the interest and bank account combos preselect the stored ids;
        ' otherwise they preselect id 0, the extra "none" entry passed as the last argument.
        If lObjectItem.Rozrachunkowe Then
            If lObjectItem.LiczOdsetki Then
                ObjApp.FillAnyCbo(CboRodzajOdsetek, "SELECT Id, Nazwa FROM tbRodzajeOdsetek ORDER BY Nazwa", New CListItem(lObjectItem.RodzajOdsetek.Id), New CListItem(0, "Nie naliczaj odsetek"))
            Else
                ObjApp.FillAnyCbo(CboRodzajOdsetek, "SELECT Id, Nazwa FROM tbRodzajeOdsetek ORDER BY Nazwa", New CListItem(0), New CListItem(0, "Nie naliczaj odsetek"))
            End If
            If Not IsNothing(lObjectItem.RachunekBankowy) Then
                ObjApp.FillAnyCbo(CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(lObjectItem.RachunekBankowy.Id), New CListItem(0, "Brak"))
            Else
                ObjApp.FillAnyCbo(CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(0), New CListItem(0, "Brak"))
            End If
        Else
            ObjApp.FillAnyCbo(CboRodzajOdsetek, "SELECT Id, Nazwa FROM tbRodzajeOdsetek ORDER BY Nazwa", New CListItem(0), New CListItem(0, "Nie naliczaj odsetek"))
            ObjApp.FillAnyCbo(CboRachunekBankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", New CListItem(0), New CListItem(0, "Brak"))
        End If

        TxtNrKontaMaOdsetek.Text = lObjectItem.NrKontaMaOdsetek

        ' A saved account that is not dictionary-based never fills the dictionary combo;
        ' PVKlawisze hides it anyway, because its visibility follows ChkSlownikowe.
        If lObjectItem.Id = 0 Then
            If lObjectItem.Slownikowe Then
                ObjApp.FillAnyCbo(Me.CboSlownik, "SELECT Id, Nazwa FROM tbSlowniki ORDER BY Nazwa", New CListItem(lObjectItem.Slownik.Id), Nothing)
            Else
                ObjApp.FillAnyCbo(Me.CboSlownik, "SELECT Id, Nazwa FROM tbSlowniki ORDER BY Nazwa", Nothing, Nothing)
            End If
        Else
            If lObjectItem.Slownikowe Then
                ObjApp.FillAnyCbo(CboSlownik, "SELECT Id, Nazwa FROM tbSlowniki ORDER BY Nazwa", New CListItem(lObjectItem.Slownik.Id), Nothing)
            End If
        End If

        If IsNothing(lObjectItem.Parent) Then
            ' Only top-level accounts (no Parent) limit the number to 3 characters.
            TxtNr.MaxLength = 3 '- dla modyfikacji konta Nr 240 analitycznego automatycznie utworzonego ze słownika 
        End If

        'fillRefObiekt
        ChkPowiazanie.Checked = Not IsNothing(lObjectItem.RefObjectZasoby)
        FillPowiazanieZasoby()
        'grupa cech
        ChkGrupaCechy.Checked = Not IsNothing(lObjectItem.GrupaCechyZapisu)
        If Not IsNothing(lObjectItem.GrupaCechyZapisu) Then
            ObjApp.FillAnyCbo(Me.CboGrupaCechy, "SELECT Id, Nazwa FROM tbGrupyCechZapisow ORDER BY Nazwa", New CListItem(lObjectItem.GrupaCechyZapisu.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboGrupaCechy, "SELECT Id, Nazwa FROM tbGrupyCechZapisow ORDER BY Nazwa", Nothing, Nothing)
        End If

        ChkWymuszajCechy.Checked = (lObjectItem.WymagajCechZapisow = CApp.YesNo.Yes)

        TxtNrKonta4.Text = lObjectItem.NrKonta4
        TxtJpk_Kr_Pd_S_12_1.Text = lObjectItem.JPK_KR_PD_S_12_1
        ' Each JPK code gets a description label looked up in the matching map; field 3 uses the
        ' PD map, the other two use the POZ map.
        LblOpisJpk_Kr_Pd_S_12_1.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lObjectItem.JPK_KR_PD_S_12_1)
        TxtJpk_Kr_Pd_S_12_2.Text = lObjectItem.JPK_KR_PD_S_12_2
        LblOpisJpk_Kr_Pd_S_12_2.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lObjectItem.JPK_KR_PD_S_12_2)
        TxtJpk_Kr_Pd_S_12_3.Text = lObjectItem.JPK_KR_PD_S_12_3
        LblOpisJpk_Kr_Pd_S_12_3.Text = ObjApp.JpkKrPdTools.TMapKontaPDValue(lObjectItem.JPK_KR_PD_S_12_3)
        ' Sets enabled states and the OK/Save buttons once all values are in place. Checkbox
        ' events raised during filling may already have called it.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Shows the linked resource as a type prefix plus the object's ToText, or "Brak" when no link
    ''' is set. A RefTypeZasoby outside the four listed cases leaves the text unchanged.
    ''' </summary>
    Private Sub FillPowiazanieZasoby()
        Dim lObjectItem As CKonto

        lObjectItem = CType(Me.Item, CKonto)
        If Not IsNothing(lObjectItem.RefObjectZasoby) Then
            ChkPowiazanie.Checked = True
            Select Case lObjectItem.RefTypeZasoby
                Case CKonto.eRefTypeZasoby.Osiedle
                    TxtPowiazanie.Text = "Osiedle: " & lObjectItem.RefObjectZasoby.ToText
                Case CKonto.eRefTypeZasoby.Nieruchomosc
                    TxtPowiazanie.Text = "Nieruchomość: " & lObjectItem.RefObjectZasoby.ToText
                Case CKonto.eRefTypeZasoby.Budynek
                    TxtPowiazanie.Text = "Budynek: " & lObjectItem.RefObjectZasoby.ToText
                Case CKonto.eRefTypeZasoby.TypLokalu
                    TxtPowiazanie.Text = "Rodzaj lokalu: " & lObjectItem.RefObjectZasoby.ToText
            End Select
        Else
            TxtPowiazanie.Text = "Brak"
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjectItem As CKonto
        Dim lCboItem As CListItem
        lObjectItem = CType(Me.Item, CKonto)

        ' Relies on the IsNumeric check in PVValidateForm; non-numeric text would make CInt throw.
        lObjectItem.Nr = CInt(TxtNr.Text)
        lObjectItem.Nazwa = TxtNazwa.Text
        If ChkAktywne.Checked Then
            lObjectItem.Akt = CApp.YesNo.Yes
        Else
            lObjectItem.Akt = CApp.YesNo.No
        End If

        ' The dictionary is assigned only when the account is new, matching PVKlawisze, which
        ' locks the dictionary controls once Id is non-zero.
        If ChkSlownikowe.Checked And lObjectItem.Id = 0 Then
            lCboItem = CType(CboSlownik.SelectedItem, CListItem)
            lObjectItem.Slownik = New CSlownik(lCboItem.Id)
        End If
        lObjectItem.TypAPPK = CType(CType(Me.CboTypAPPK.SelectedItem, CListItem).Id, CKonto.eTypAPPK)
        lObjectItem.Rozrachunkowe = ChkRozrachunkowe.Checked
        ' Index 0 is the "no interest" entry, so only a real selection on a settlement account
        ' stores an interest type; otherwise the item gets Nothing.
        If ChkRozrachunkowe.Checked And CboRodzajOdsetek.SelectedIndex > 0 Then
            lObjectItem.RodzajOdsetek = New CRodzajOdsetek(CType(CboRodzajOdsetek.SelectedItem, CListItem).Id)
        Else
            lObjectItem.RodzajOdsetek = Nothing
        End If
        If ChkRozrachunkowe.Checked And CboRachunekBankowy.SelectedIndex > 0 Then
            lObjectItem.RachunekBankowy = New CRachunekBankowy(CType(CboRachunekBankowy.SelectedItem, CListItem).Id)
        Else
            lObjectItem.RachunekBankowy = Nothing
        End If
        lObjectItem.NrKontaMaOdsetek = Trim(TxtNrKontaMaOdsetek.Text)

        ' The "require features" flag is stored as No whenever no feature group is chosen,
        ' whatever that checkbox shows.
        If ChkGrupaCechy.Checked Then
            lObjectItem.GrupaCechyZapisu = New CCechaZapisu.CGrupaCechyZapisu(CType(CboGrupaCechy.SelectedItem, CListItem).Id)
            lObjectItem.WymagajCechZapisow = IIf(ChkWymuszajCechy.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        Else
            lObjectItem.GrupaCechyZapisu = Nothing
            lObjectItem.WymagajCechZapisow = CApp.YesNo.No
        End If

        lObjectItem.NrKonta4 = Trim(TxtNrKonta4.Text)

        lObjectItem.JPK_KR_PD_S_12_1 = TxtJpk_Kr_Pd_S_12_1.Text
        lObjectItem.JPK_KR_PD_S_12_2 = TxtJpk_Kr_Pd_S_12_2.Text
        lObjectItem.JPK_KR_PD_S_12_3 = TxtJpk_Kr_Pd_S_12_3.Text

    End Sub

    ''' <summary>
    ''' Collects every rule into one Boolean with no message, so a failure only disables OK/Save
    ''' through PVKlawisze.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRet As Boolean
        Dim lObjectItem As CKonto

        lObjectItem = CType(Item, CKonto)

        lBRet = True

        If Not IsNumeric(TxtNr.Text) Then lBRet = False

        If Trim(TxtNazwa.Text) = "" Then lBRet = False

        'konto rozrachunkowe może być tylko konto powstałe jakna analityka konta syntetycznego dla kont 2xx
        If Strings.Left(TxtNrKontaNad.Text & TxtNr.Text, 1) <> "2" And Me.ChkRozrachunkowe.Checked Then lBRet = False

        If Me.ChkSlownikowe.Checked Then
            If IsNothing(Me.CboSlownik.SelectedItem) Then lBRet = False
        End If

        ' A settlement account needs a real bank account; index 0 is the "Brak" entry.
        If Me.ChkRozrachunkowe.Checked And CboRachunekBankowy.SelectedIndex = 0 Then lBRet = False

        ' Ticking the link box is not enough; a resource must actually have been picked into the
        ' item.
        If ChkPowiazanie.Checked And IsNothing(lObjectItem.RefObjectZasoby) Then lBRet = False

        If Me.ChkGrupaCechy.Checked And IsNothing(Me.CboGrupaCechy.SelectedItem) Then lBRet = False
        ' A feature group and a dictionary-based account cannot be combined.
        If Me.ChkGrupaCechy.Checked And ChkSlownikowe.Checked Then lBRet = False

        Return New CRet(lBRet)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim lObjectItem As CKonto
        Dim lBRet As Boolean
        lObjectItem = CType(Item, CKonto)


        ' The title repeats the form's name with the current number and name, e.g. "(201-5
        ' Name)", and refreshes on every call.
        Me.Text = lObjectItem.FriendName & "  (" & TxtNrKontaNad.Text & TxtNr.Text & "   " & TxtNazwa.Text & ")"

        ' The number and the dictionary setting can only be chosen before the first save.
        ChkSlownikowe.Enabled = lObjectItem.Id = 0

        CboSlownik.Enabled = (lObjectItem.Id = 0) And ChkSlownikowe.Checked
        CboSlownik.Visible = ChkSlownikowe.Checked

        TxtNr.Enabled = lObjectItem.Id = 0

        ' Settlement status can change only on new accounts, or for one specific current user
        ' name, and in both cases only for numbers starting with "2".
        ChkRozrachunkowe.Enabled = ((lObjectItem.Id = 0) Or ObjApp.CurrentUser.Nazwa = "jkowalski") And _
            Strings.Left(TxtNrKontaNad.Text & TxtNr.Text, 1) = "2"
        CboRodzajOdsetek.Enabled = ChkRozrachunkowe.Checked
        TxtNrKontaMaOdsetek.Enabled = ChkRozrachunkowe.Checked
        CboRachunekBankowy.Enabled = ChkRozrachunkowe.Checked

        BtPowiazanie.Enabled = ChkPowiazanie.Checked

        ' Only top-level accounts choose their type; child accounts keep theirs.
        CboTypAPPK.Enabled = IsNothing(lObjectItem.Parent)

        ' AndAlso skips the cast when there is no Parent. The extra number field appears only for
        ' children of a parent whose Zespol is 5.
        TxtNrKonta4.Enabled = Not IsNothing(lObjectItem.Parent) AndAlso CType(lObjectItem.Parent, CKonto).Zespol = 5
        TxtNrKonta4.Visible = TxtNrKonta4.Enabled
        LblNrKonta4.Visible = TxtNrKonta4.Enabled

        Me.ChkGrupaCechy.Enabled = mvarBAllowChangeGrupaCech
        Me.CboGrupaCechy.Enabled = ChkGrupaCechy.Checked And mvarBAllowChangeGrupaCech
        Me.ChkWymuszajCechy.Enabled = ChkGrupaCechy.Checked

        ' JPK codes can be edited only on analytical or dictionary-based accounts.
        TxtJpk_Kr_Pd_S_12_1.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe
        TxtJpk_Kr_Pd_S_12_2.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe
        TxtJpk_Kr_Pd_S_12_3.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe

        BTJpk_Kr_Pd_S_12_1.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe
        BtJpk_Kr_Pd_S_12_2.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe
        BtJpk_Kr_Pd_S_12_3.Enabled = lObjectItem.Analityczne Or lObjectItem.Slownikowe

        ' Validation is rerun here, so every handler that calls PVKlawisze also refreshes OK/Save.
        lBRet = PVValidateForm().BResult
        BtOk.Enabled = lBRet
        BtSave.Enabled = lBRet

    End Sub

    ''' <summary>
    ''' Button tags select a JPK field. The plain tag opens a picker preset to the current code and,
    ''' on OK, stores the chosen key and its description. The "_DELETE" tag clears both. Any other
    ''' tag goes to the base form.
    ''' </summary>
    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Dim lRet As New CRet()
        Dim lFrmNameValueList As FrmNameValueList
        Dim lStrItem As String
        Select Case lStrTag
            Case "S_12_1"
                lFrmNameValueList = New FrmNameValueList()
                lFrmNameValueList.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPOZ
                lFrmNameValueList.PVSetItem(TxtJpk_Kr_Pd_S_12_1.Text)
                If lFrmNameValueList.ShowDialog(Me) = DialogResult.OK Then
                    lStrItem = CType(lFrmNameValueList.Item, String)
                    TxtJpk_Kr_Pd_S_12_1.Text = lStrItem
                    LblOpisJpk_Kr_Pd_S_12_1.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lStrItem)
                End If
                ' The picker is closed and disposed whether or not a value was chosen.
                lFrmNameValueList.Close()
                lFrmNameValueList.Dispose()
            Case "S_12_2"
                lFrmNameValueList = New FrmNameValueList()
                lFrmNameValueList.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPOZ
                lFrmNameValueList.PVSetItem(TxtJpk_Kr_Pd_S_12_2.Text)
                If lFrmNameValueList.ShowDialog(Me) = DialogResult.OK Then
                    lStrItem = CType(lFrmNameValueList.Item, String)
                    TxtJpk_Kr_Pd_S_12_2.Text = lStrItem
                    LblOpisJpk_Kr_Pd_S_12_2.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lStrItem)
                End If
                lFrmNameValueList.Close()
                lFrmNameValueList.Dispose()
            Case "S_12_3"
                lFrmNameValueList = New FrmNameValueList()
                ' Field 3 picks from the PD map, not the POZ map used by fields 1 and 2.
                lFrmNameValueList.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPD
                lFrmNameValueList.PVSetItem(TxtJpk_Kr_Pd_S_12_3.Text)
                If lFrmNameValueList.ShowDialog(Me) = DialogResult.OK Then
                    lStrItem = CType(lFrmNameValueList.Item, String)
                    TxtJpk_Kr_Pd_S_12_3.Text = lStrItem
                    LblOpisJpk_Kr_Pd_S_12_3.Text = ObjApp.JpkKrPdTools.TMapKontaPDValue(lStrItem)
                End If
                lFrmNameValueList.Close()
                lFrmNameValueList.Dispose()
            Case "S_12_1_DELETE"
                TxtJpk_Kr_Pd_S_12_1.Text = ""
                LblOpisJpk_Kr_Pd_S_12_1.Text = ""
            Case "S_12_2_DELETE"
                TxtJpk_Kr_Pd_S_12_2.Text = ""
                LblOpisJpk_Kr_Pd_S_12_2.Text = ""
            Case "S_12_3_DELETE"
                TxtJpk_Kr_Pd_S_12_3.Text = ""
                LblOpisJpk_Kr_Pd_S_12_3.Text = ""

            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return lRet
    End Function

    Private Sub ChkSlownikowe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSlownikowe.CheckedChanged
        Dim lObjectItem As CKonto
        Dim lCboItem As CListItem
        lObjectItem = CType(Item, CKonto)
        ' Clearing the dictionary flag also clears the settlement flag, which fires that
        ' checkbox's own handler.
        If Not ChkSlownikowe.Checked And ChkRozrachunkowe.Checked Then ChkRozrachunkowe.Checked = False
        If ChkSlownikowe.Checked And lObjectItem.Id = 0 Then
            If Trim(TxtNazwa.Text) <> "" Then
                ' On a new account the dictionary whose name matches the account name, trimmed and
                ' case-insensitive, is preselected. If several match, the last one wins.
                For Each lCboItem In CboSlownik.Items
                    If Trim(UCase(lCboItem.Text)) = Trim(UCase(TxtNazwa.Text)) Then
                        CboSlownik.SelectedItem = lCboItem
                    End If
                Next
            End If
        End If

        If ChkSlownikowe.Checked Then
            ChkSlownikowe.Text = "Słownikowe - automatyczna analityka dla każdej pozycji słownika"
        Else
            ChkSlownikowe.Text = "Słownikowe"
        End If
        PVKlawisze()
    End Sub

    Private Sub ChkAktywne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAktywne.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboSlownik_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSlownik.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboRachunekBankowy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboRachunekBankowy.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkRozrachunkowe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRozrachunkowe.CheckedChanged
        Dim lObjectItem As CKonto
        Dim lStrInfo As String
        lObjectItem = CType(Item, CKonto)
        ' The warning appears only when the box differs from the stored value of a saved account,
        ' so filling the form does not trigger it.
        If lObjectItem.Id > 0 Then
            If lObjectItem.Rozrachunkowe <> ChkRozrachunkowe.Checked Then
                MsgBox("Zmiana konta z rozrachunkowego na zwykłe lub odwrotnie w trakcie roku nie jest wskazana i będzie obowiązywać od momentu jej dokonania! ", MsgBoxStyle.Exclamation, "Zmiana właściwości konta")
            End If
        End If
        If ChkRozrachunkowe.Checked Then
            lStrInfo = ""
            lStrInfo = lStrInfo & "Dla konta oznaczonego jako rozrachunkowe będzie dostępne rozliczanie zobowiązań i należności, naliczanie odsetek, wydruk wezwań do zapłaty, wydruk potwierdzenia salda, itp."
            lStrInfo = lStrInfo & vbCrLf & "Dodatkowo będzie konieczne rozliczanie rozrachunków, np. zarachowywanie wpłat na należności!"
            LblRozrachunkiInfo.Text = lStrInfo
        Else
            LblRozrachunkiInfo.Text = ""
        End If
        PVKlawisze()
    End Sub

    Private Sub ChkPowiazanie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPowiazanie.CheckedChanged
        Dim lObjectItem As CKonto
        lObjectItem = CType(Item, CKonto)
        If Not ChkPowiazanie.Checked Then
            ' Unticking drops the link on the item at once, not only when the form is saved.
            lObjectItem.RefObjectZasoby = Nothing
            FillPowiazanieZasoby()
        End If
        PVKlawisze()
    End Sub

    Private Sub BtPowiazanie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPowiazanie.Click

        ' The picker is one shared instance owned by ObjApp; assigning it here routes its events
        ' to this account until fZasoby is cleared.
        fZasoby = ObjApp.fZasoby
        fZasoby.Show()
        fZasoby.PVSetFocus("DEFAULT")

    End Sub

    Private Sub frmKonto_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this account.
        fZasoby = Nothing
    End Sub

    Private Sub fZasoby_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZasoby.PVFormEvent
        Dim lObjectItem As CKonto
        Dim lStrType As String

        lObjectItem = CType(Item, CKonto)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picked object is matched by type name. Settlements, properties and buildings
                ' are stored as they are; for a unit, its unit type is stored instead. Any other
                ' type leaves the link unchanged.
                lStrType = TypeName(e.Item)
                Select Case lStrType
                    Case "COsiedle", "CNieruchomosc", "CBudynek"
                        lObjectItem.RefObjectZasoby = CType(e.Item, CBaseDbObject)
                    Case "CLokal"
                        lObjectItem.RefObjectZasoby = CType(e.Item, CLokal).TypLokalu
                    Case Else
                        'cos nie tak
                End Select
                FillPowiazanieZasoby()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' When the picker closes, the reference is dropped so the shared instance stops
                ' sending events here.
                fZasoby = Nothing
        End Select
        PVKlawisze()
    End Sub

    Private Sub ChkGrupaCechy_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGrupaCechy.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkWymuszajCechy_CheckedChanged(sender As Object, e As EventArgs) Handles ChkWymuszajCechy.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboGrupaCechy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboGrupaCechy.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
