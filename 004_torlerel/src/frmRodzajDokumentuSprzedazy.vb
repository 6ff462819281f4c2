''' <summary>
''' Edits a sales document type record. PVFillForm copies the item into text boxes, check boxes and
''' combo boxes filled from database lookups, and PVFillObject writes the controls back into the
''' item. After each registered check or selection change, PVKlawisze recomputes which controls are
''' enabled and enables OK and Save only when PVValidateForm passes. The three account buttons share
''' one chart-of-accounts form taken from ObjApp. Only the WithEvents field the last click assigned
''' receives its events, so a picked account lands in the matching text box. Closing this form drops
''' all three references.
''' </summary>
Public NotInheritable Class frmRodzajDokumentuSprzedazy
    Inherits frmBaseDbItem

    Private WithEvents fPlanKontBrutto As frmPlanKont

    Private WithEvents fPlanKontNetto As frmPlanKont

    Private WithEvents fPlanKontVat As frmPlanKont

    ''' <summary>
    ''' Every check box and combo box registered here reruns PVKlawisze on change, so enabled states
    ''' and the OK/Save buttons follow the current input.
    ''' </summary>
    Private Sub frmRodzajDokumentuSprzedazy_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AddHandler ChkRejestrdokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRejestrVat.CheckedChanged, AddressOf Chk_CheckedChanged

        AddHandler CboRejestrDokumentow.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboRejestrVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboSposobZaplaty.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboRodzajDokumentuMagazynowego.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTypVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged

    End Sub

    Protected Overrides Sub PVFillForm()


        Dim Item As CRodzajDokumentuSprzedazy


        Item = Me.Item

        Me.TxtSymbol.Text = Item.Symbol
        Me.TxtNazwa.Text = Item.Nazwa
        Me.TxtSort.Text = Item.Sort
        Me.TxtDniTerminuPlatnosci.Text = Item.DniTerminuPlatnosci

        ' A register counts as used when the item holds a reference to it. Setting these check
        ' boxes can already fire Chk_CheckedChanged and so PVKlawisze, before the combos below are
        ' filled.
        Me.ChkRejestrdokumentow.Checked = Not IsNothing(Item.RejestrDokumentow)
        Me.ChkRejestrVat.Checked = Not IsNothing(Item.RejestrVat)

        Item.FillCboTyp(CboTyp, Item.Typ)
        ObjApp.FillCboVatOd(Me.CboVatOd, Item.VatOd)
        Item.FillCboVatOkres(CboVatOkres, Item.VatOkres)

        Dim ListItem As CListItem

        ' Only the Id of the current reference is wrapped for FillAnyCbo, or Nothing when the item
        ' has none. The same pattern repeats for each lookup combo below.
        If (Not IsNothing(Item.RejestrDokumentow)) Then
            ListItem = New CListItem(Item.RejestrDokumentow.Id)
        Else
            ListItem = Nothing
        End If

        ' Only registers whose role is sales or None are offered. The enum values are concatenated
        ' straight into the query text.
        ObjApp.FillAnyCbo(Me.CboRejestrDokumentow, "SELECT * FROM tbRejestryDokumentow WHERE Rola = " & CRejestrDokumentow.eRole.Sprzedaz & " OR Rola = " & CRejestrDokumentow.eRole.None & " ORDER BY Nazwa", ListItem, Nothing)

        If (Not IsNothing(Item.RejestrVat)) Then
            ListItem = New CListItem(Item.RejestrVat.Id)
        Else
            ListItem = Nothing
        End If

        ObjApp.FillAnyCbo(Me.CboRejestrVat, "SELECT * FROM tbRejestryVat ORDER BY Nazwa", ListItem, Nothing)

        If (Not IsNothing(Item.SposobZaplaty)) Then
            ListItem = New CListItem(Item.SposobZaplaty.Id)
        Else
            ListItem = Nothing
        End If

        ObjApp.FillAnyCbo(Me.CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", ListItem, Nothing)

        If (Not IsNothing(Item.RodzajDokumentuMagazynowego)) Then
            ListItem = New CListItem(Item.RodzajDokumentuMagazynowego.Id)
        Else
            ListItem = Nothing
        End If

        ' Only warehouse document kinds of the R_WZ kind are listed. Symbol and name are joined
        ' with a space and aliased as Nazwa, so the combo shows both.
        ObjApp.FillAnyCbo(Me.CboRodzajDokumentuMagazynowego, "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbRodzajeDokumentowMagazynowych WHERE RodzajDok = " & CRodzajDokumentuMagazynowego.eRodzajDok.R_WZ & " ORDER BY Sort, Symbol, Nazwa", ListItem, Nothing)


        If (Not IsNothing(Item.TypVat)) Then
            ListItem = New CListItem(Item.TypVat.Id)
        Else
            ListItem = Nothing
        End If

        ' VAT types are restricted to the sales kind of VAT.
        ObjApp.FillAnyCbo(Me.CboTypVat, "SELECT Id, Nazwa AS Nazwa FROM tbTypyVat WHERE Rodzaj = " & CRejestrVat.eRodzajVat.Sprzedaz & " ORDER BY Nazwa", ListItem, Nothing)

        Me.TxtKontoBrutto.Text = Item.NrKontaBrutto
        Me.TxtKontoNetto.Text = Item.NrKontaNetto
        Me.TxtKontoVat.Text = Item.NrKontaVat

        Me.CboJPK_TypDokumentu.Text = Item.JPK_TypDokumentu
        Me.ChkKsef.Checked = Item.Ksef = CApp.YesNo.Yes

        ' The KSeF description is shown on load only when the stored flag is Yes. PVKlawisze later
        ' overwrites the label from the selected type, whatever the flag.
        If Item.Ksef = CApp.YesNo.Yes Then
            Me.LblTypDokumentuKsefOpis.Text = CRodzajDokumentuSprzedazy.TypDokumentuKsefOpis(Item.Typ)
        Else
            Me.LblTypDokumentuKsefOpis.Text = ""
        End If

        ' The stored marker is always wrapped in a list item, even when the item holds the enum's
        ' default value.
        CDokumentVat.FillCboZnacznikKsef(Me.CboZnacznikKsef, New CListItem(Item.ZnacznikKsef))

    End Sub

    ''' <summary>
    ''' Text from Sort and payment days is assigned as is. PVValidateForm has already required both
    ''' to be numbers within Integer range.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim Item As CRodzajDokumentuSprzedazy

        Item = Me.Item

        Item.Symbol = Me.TxtSymbol.Text
        Item.Nazwa = Me.TxtNazwa.Text
        Item.Sort = Me.TxtSort.Text
        Item.DniTerminuPlatnosci = Me.TxtDniTerminuPlatnosci.Text

        ' Clearing the check box removes the register reference. When it is checked, validation
        ' has required a selection, so the cast finds an item.
        If Me.ChkRejestrdokumentow.Checked Then
            Item.RejestrDokumentow = New CRejestrDokumentow(CType(Me.CboRejestrDokumentow.SelectedItem, CListItem).Id)
        Else
            Item.RejestrDokumentow = Nothing
        End If

        Item.Typ = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuSprzedazy.eTyp)

        Item.VatOd = CType(CType(Me.CboVatOd.SelectedItem, CListItem).Id, CApp.eVatOd)

        ' The VAT register and the VAT type are kept or dropped together, matching the validation
        ' that requires both when the box is checked.
        If Me.ChkRejestrVat.Checked Then
            Item.RejestrVat = New CRejestrVat(CType(Me.CboRejestrVat.SelectedItem, CListItem).Id)
            Item.TypVat = New CTypVat(CType(Me.CboTypVat.SelectedItem, CListItem).Id)
        Else
            Item.RejestrVat = Nothing
            Item.TypVat = Nothing
        End If

        ' Payment method and warehouse kind are always rebuilt from the selection. Validation
        ' rejects an empty choice for either.
        Item.SposobZaplaty = New CSposobZaplaty(CType(Me.CboSposobZaplaty.SelectedItem, CListItem).Id)

        Item.RodzajDokumentuMagazynowego = New CRodzajDokumentuMagazynowego(CType(Me.CboRodzajDokumentuMagazynowego.SelectedItem, CListItem).Id)

        Item.VatOkres = CType(CType(Me.CboVatOkres.SelectedItem, CListItem).Id, CRodzajDokumentuSprzedazy.eVatOkres)

        Item.NrKontaBrutto = Me.TxtKontoBrutto.Text
        Item.NrKontaNetto = Me.TxtKontoNetto.Text
        Item.NrKontaVat = Me.TxtKontoVat.Text
        Item.JPK_TypDokumentu = Me.CboJPK_TypDokumentu.Text
        Item.ZnacznikKsef = CType(CType(Me.CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef)

        If Me.ChkKsef.Checked Then
            Item.Ksef = CApp.YesNo.Yes
        Else
            Item.Ksef = CApp.YesNo.No
        End If

        ' These control updates come after Item.Ksef has been assigned, so they change only the
        ' form, not the value written in this call.
        Dim tmpTyp As CRodzajDokumentuSprzedazy.eTyp = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuSprzedazy.eTyp)
        Me.ChkKsef.Enabled = CRodzajDokumentuSprzedazy.AllowKsef(tmpTyp)

        If CRodzajDokumentuSprzedazy.AllowKsef(tmpTyp) = False Then
            Me.ChkKsef.Checked = False
        End If

        Me.LblTypDokumentuKsefOpis.Text = CRodzajDokumentuSprzedazy.TypDokumentuKsefOpis(tmpTyp)

    End Sub


    Protected Overrides Sub PVKlawisze()
        Dim bOk As Boolean
        Dim Item As CRodzajDokumentuSprzedazy

        Item = Me.Item


        ' The record-keeping type decides the document register. All and Ksiegi check it, while
        ' Pozaksiegowa unchecks and locks it. A change of Checked fires Chk_CheckedChanged, which
        ' calls PVKlawisze once more. That inner call sets the same value again, which fires no
        ' event, so the nesting stops after one level.
        Select Case ObjApp.Ewidencja.TypEwidencji

            Case CEwidencja.eTypEwidencji.All
                Me.ChkRejestrdokumentow.Checked = True
                Me.ChkRejestrdokumentow.Enabled = True

            Case CEwidencja.eTypEwidencji.Ksiegi
                Me.ChkRejestrdokumentow.Checked = True
                Me.ChkRejestrdokumentow.Enabled = True

            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                Me.ChkRejestrdokumentow.Checked = False
                Me.ChkRejestrdokumentow.Enabled = False

        End Select


        ' Type and VAT basis can be chosen only for a new record, one whose Id is 0.
        Me.CboTyp.Enabled = (Item.Id = 0)
        Me.CboVatOd.Enabled = (Item.Id = 0)

        Me.CboRejestrDokumentow.Enabled = Me.ChkRejestrdokumentow.Checked
        Me.CboRejestrVat.Enabled = Me.ChkRejestrVat.Checked
        Me.CboTypVat.Enabled = Me.ChkRejestrVat.Checked
        ' The JPK document type and the KSeF marker are editable only while a VAT register is
        ' used.
        Me.CboJPK_TypDokumentu.Enabled = Me.ChkRejestrVat.Checked
        Me.CboZnacznikKsef.Enabled = Me.ChkRejestrVat.Checked

        ' Whether KSeF may be ticked depends on the selected type. Unchecking a ticked box fires
        ' its event and reruns this method once.
        Dim tmpTyp As CRodzajDokumentuSprzedazy.eTyp = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuSprzedazy.eTyp)
        Me.ChkKsef.Enabled = CRodzajDokumentuSprzedazy.AllowKsef(tmpTyp)

        If CRodzajDokumentuSprzedazy.AllowKsef(tmpTyp) = False Then
            Me.ChkKsef.Checked = False
        End If

        Me.LblTypDokumentuKsefOpis.Text = CRodzajDokumentuSprzedazy.TypDokumentuKsefOpis(tmpTyp)

        ' Buttons follow validation, so the user cannot confirm an incomplete record.
        bOk = Me.PVValidateForm.BResult
        Me.BtOk.Enabled = bOk
        Me.BtSave.Enabled = bOk
    End Sub


    ''' <summary>
    ''' Simple field checks only clear bRes, while the KSeF rules return False at once. Either way
    ''' the caller sees BResult False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim bRes As Boolean

        bRes = True

        ' Trim makes a name or symbol made only of spaces count as empty.
        If Trim(Me.TxtNazwa.Text) = "" Then bRes = False
        If Trim(Me.TxtSymbol.Text) = "" Then bRes = False
        ' Sort and the payment days must be numbers within Integer range; the payment days default to 30.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then bRes = False

        ' Math.Abs applies the limit in both directions. For example, "3000000000" fails because
        ' it is above 2147483647, and "-3000000000" fails too, while "-5" passes.
        If Not mdlPvFunctions.PVIsDecimal(Me.TxtDniTerminuPlatnosci.Text) OrElse Math.Abs(PVToDecimal(Me.TxtDniTerminuPlatnosci.Text, 0)) > Integer.MaxValue Then bRes = False


        ' And evaluates both sides, which is harmless here because IsNothing accepts a missing
        ' selection.
        If (Me.ChkRejestrdokumentow.Checked And IsNothing(Me.CboRejestrDokumentow.SelectedItem)) Then bRes = False

        If (Me.ChkRejestrVat.Checked And IsNothing(Me.CboRejestrVat.SelectedItem)) Then bRes = False
        If (Me.ChkRejestrVat.Checked And IsNothing(Me.CboTypVat.SelectedItem)) Then bRes = False

        If (IsNothing(Me.CboSposobZaplaty.SelectedItem)) Then bRes = False

        If (IsNothing(Me.CboRodzajDokumentuMagazynowego.SelectedItem)) Then bRes = False

        ' The type combo is read through a cast on its selected item, so a type is expected to be
        ' selected here.
        Dim dokTyp As CRodzajDokumentuSprzedazy.eTyp = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuSprzedazy.eTyp)
        If Me.ChkKsef.Checked Then
            If CRodzajDokumentuSprzedazy.AllowKsef(dokTyp) = False Then Return New CRet(False)
        End If

        ' A KSeF marker must be chosen even when no VAT register is used.
        If (IsNothing(Me.CboZnacznikKsef.SelectedItem)) Then Return New CRet(False)

        Dim ZnacznikKsef As CDokumentVat.EZnacznikKsef = CType(CType(Me.CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef)
        ' With a VAT register the marker cannot be Brak. Together with the checks below, a VAT
        ' register without KSeF needs a marker other than Brak and NrKsef, and a KSeF document
        ' needs exactly NrKsef.
        If Me.ChkRejestrVat.Checked And ZnacznikKsef = CDokumentVat.EZnacznikKsef.Brak Then Return New CRet(False)

        ' Sprawdź czy jest cbx KSeF i znacznik
        If Me.ChkKsef.Checked Then
            ' Jesli obejmuje KSeF to znacznik musi być NrKSeF
            If ZnacznikKsef <> CDokumentVat.EZnacznikKsef.NrKsef Then Return New CRet(False)
        Else
            ' Jesli jest taki znacznik to dok KSeF
            If ZnacznikKsef = CDokumentVat.EZnacznikKsef.NrKsef Then Return New CRet(False)
        End If

        Return New CRet(bRes)
    End Function

    ''' <summary>
    ''' Shared by both register check boxes attached in Load.
    ''' </summary>
    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs)

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Shared by the five lookup combos attached in Load.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs)

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The other two fields are cleared first, so when the shared picker raises OK only the brutto
    ''' handler runs.
    ''' </summary>
    Private Sub BtKontoBrutto_Click(sender As Object, e As EventArgs) Handles BtKontoBrutto.Click
        fPlanKontNetto = Nothing
        fPlanKontVat = Nothing
        fPlanKontBrutto = ObjApp.FrmPlanKont
        fPlanKontBrutto.Show()
        fPlanKontBrutto.PVSetFocus()
    End Sub

    Private Sub BtKontoNetto_Click(sender As Object, e As EventArgs) Handles BtKontoNetto.Click
        fPlanKontBrutto = Nothing
        fPlanKontVat = Nothing
        fPlanKontNetto = ObjApp.FrmPlanKont
        fPlanKontNetto.Show()
        fPlanKontNetto.PVSetFocus()

    End Sub

    Private Sub BtKontoVat_Click(sender As Object, e As EventArgs) Handles BtKontoVat.Click
        fPlanKontBrutto = Nothing
        fPlanKontNetto = Nothing
        fPlanKontVat = ObjApp.FrmPlanKont
        fPlanKontVat.Show()
        fPlanKontVat.PVSetFocus()
    End Sub

    ''' <summary>
    ''' Dropping the references stops picker events from reaching a closed form.
    ''' </summary>
    Private Sub frmRodzajDokumentuSprzedazy_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKontBrutto = Nothing
        fPlanKontNetto = Nothing
        fPlanKontVat = Nothing
    End Sub

    ''' <summary>
    ''' On OK, the chosen account fills the brutto box only if it passes the check below; otherwise
    ''' a warning is shown and the text stays unchanged. On CLOSE the field is released. PVKlawisze
    ''' runs after any event.
    ''' </summary>
    Private Sub fPlanKontBrutto_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontBrutto.PVFormEvent

        Dim Konto As CKonto = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Konto = CType(e.Item, CKonto)
                ' AndAlso ensures Slownik is read only for dictionary accounts, which must use the
                ' contractors dictionary.
                If Konto.TypKonta = CBaseKonto.eTypKonta.Slownikowe AndAlso Konto.Slownik.Typ = CSlownik.eTypSlownika.Kontrahenci Then
                    Me.TxtKontoBrutto.Text = Konto.NrKonta
                Else
                    MsgBox("Konto musi być kontem słownikowym z analityką dla kontrahentów!", MsgBoxStyle.Exclamation, "Konto WN (brutto)")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontBrutto = Nothing

        End Select

        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' The netto account must be analytical; otherwise a warning is shown and the text stays
    ''' unchanged.
    ''' </summary>
    Private Sub fPlanKontNetto_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontNetto.PVFormEvent
        Dim Konto As CKonto = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Konto = CType(e.Item, CKonto)
                If Konto.Analityczne Then
                    Me.TxtKontoNetto.Text = Konto.NrKonta
                Else
                    MsgBox("Konto musi być kontem analitycznym!", MsgBoxStyle.Exclamation, "Konto MA (netto)")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontNetto = Nothing

        End Select

        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' The VAT account follows the same analytical-only rule as netto.
    ''' </summary>
    Private Sub fPlanKontVat_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontVat.PVFormEvent
        Dim Konto As CKonto = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Konto = CType(e.Item, CKonto)
                If Konto.Analityczne Then
                    Me.TxtKontoVat.Text = Konto.NrKonta
                Else
                    MsgBox("Konto musi być kontem analitycznym!", MsgBoxStyle.Exclamation, "Konto MA (vat)")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontVat = Nothing

        End Select

        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' Only the text box is cleared. The item changes when PVFillObject next reads the field.
    ''' </summary>
    Private Sub BtKontoNettoDelete_Click(sender As Object, e As EventArgs) Handles BtKontoNettoDelete.Click
        Dim Item As CRodzajDokumentuSprzedazy
        Item = Me.Item

        Me.TxtKontoNetto.Text = ""

    End Sub

    ''' <summary>
    ''' Like the netto delete, this clears the VAT text box and leaves the item for PVFillObject to
    ''' update.
    ''' </summary>
    Private Sub BtKontoVatDelete_Click(sender As Object, e As EventArgs) Handles BtKontoVatDelete.Click
        Dim Item As CRodzajDokumentuSprzedazy
        Item = Me.Item

        Me.TxtKontoVat.Text = ""

    End Sub

    ''' <summary>
    ''' Attached through Handles rather than in Load. It refreshes the marker description, then
    ''' reruns PVKlawisze so validation sees the new marker.
    ''' </summary>
    Private Sub CboZnacznikKsef_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboZnacznikKsef.SelectedIndexChanged
        Me.LblZnacznikKsefOpis.Text = CDokumentVat.ZnacznikKsefOpis(CType(CType(Me.CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef))
        Me.PVKlawisze()
    End Sub

End Class
