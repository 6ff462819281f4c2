''' <summary>
''' Edits one bank-statement off-book document, with two linked entries: the bank-account entry and
''' a second entry whose account depends on the role. PVFillForm loads the controls from Item and
''' calls FillControlKontoP, which shows either a counterparty text or a cost/revenue account combo
''' and then PVKlawisze. PVKlawisze sets which controls are enabled and gates OK/Save on
''' PVValidateForm. PVFillObject writes the controls back and sets amount signs from the role. The
''' counterparty is chosen in the shared chart-of-accounts form, whose events arrive through
''' fKontaPoza; changing the role or picking a counterparty replaces ZapisWbP in Zapisy with a new
''' entry.
''' </summary>
Public Class frmDokumentPozaWb
  Inherits frmBaseDbItem

  ''' <summary>
  ''' Declared WithEvents so the picker's PVFormEvent reaches fKontaPoza_PVFormEvent; set to Nothing
  ''' on close so later picks no longer change this document.
  ''' </summary>
  Private WithEvents fKontaPoza As frmPlanKontPoza

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  ''' <summary>
  ''' The period query returns the document's own period plus open periods with Miesiac &gt; 0, so a
  ''' saved document still shows its period after that period is closed; the bank query likewise
  ''' keeps the current bank account next to all Bank-type accounts.
  ''' </summary>
  Protected Overrides Sub PVFillForm()
    Dim lObjDok As CDokumentPozaksiegowy = Item

    Me.Text = lObjDok.TypDokumentu.Nazwa

    'Okresy
    ObjApp.FillAnyCbo(Me.CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lObjDok.Okres.Id & " OR (Status = 0 AND Miesiac > 0) " & _
        "ORDER BY Rok, Miesiac", New CListItem(lObjDok.Okres.Id), Nothing)

    lObjDok.FillCboRolaWb(Me.CboRola, lObjDok.Rola)

    'Konto bankowe
    ObjApp.FillAnyCbo(Me.CboKontoBank, "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + '  ' + " & _
       "tbKontaPozaksiegowe.Nazwa AS Nazwa FROM tbKontaPozaksiegowe INNER JOIN " & _
       "tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id " & _
       "WHERE tbKontaPozaksiegowe.Id = " & lObjDok.ZapisWbRachunek.Konto.Id & _
       " OR (tbTypyKontPoza.Typ = " & CInt(CTypKontaPoza.eTypPozaksiegowy.Bank) & ")" & _
       " ORDER BY tbKontaPozaksiegowe.NrKontaValue", New CListItem(lObjDok.ZapisWbRachunek.Konto.Id), Nothing)

    Me.DtDataDokumentu.Value = lObjDok.DataDokumentu
    Me.TxtNrDokumentu.Text = lObjDok.NrDokumentu
    Me.TxtTresc.Text = lObjDok.Tresc

    FillControlKontoP()

    ' The sign is dropped for display and rebuilt from the role in PVFillObject, e.g. a stored
    ' -250 on a WBWyplata shows as 250 and is written back as -250.
    Me.TxtKwota.Text = Format(Math.Abs(lObjDok.ZapisWbP.Kwota), "### ### ##0.00")
  End Sub

  ''' <summary>
  ''' Shows the counterparty for payment roles or fills CboKonto for cost/revenue roles, then calls
  ''' PVKlawisze so visibility and buttons follow the current role.
  ''' </summary>
  Private Sub FillControlKontoP()
    Dim lObjDok As CDokumentPozaksiegowy = Item
    Dim lObjZapis As CZapisPozaksiegowy = lObjDok.ZapisWbP

    Select Case lObjDok.Rola
      Case CDokumentPozaksiegowy.eRola.WBWplata, _
           CDokumentPozaksiegowy.eRola.WBWyplata

        ' Only a dictionary-position account carries a counterparty name and street; a fresh empty
        ' entry falls to the prompt.
        If lObjZapis.Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
          Me.TxtKontrahent.Text = lObjZapis.Konto.NrKonta & " " & _
                                  lObjZapis.Konto.PozycjaSlownika.Nazwa & ", " & _
                                  lObjZapis.Konto.PozycjaSlownika.Ulica
        Else
          Me.TxtKontrahent.Text = "" & _
                                  "Wybierz kontrahenta ->"
        End If

      ' The list holds the entry's current account plus every Koszty-type account, with the
      ' current one preselected.
      Case CDokumentPozaksiegowy.eRola.WBKoszty
        'Konto kosztow
        ObjApp.FillAnyCbo(Me.CboKonto, "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + '  ' + " & _
            "tbKontaPozaksiegowe.Nazwa AS Nazwa FROM tbKontaPozaksiegowe INNER JOIN " & _
            "tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id " & _
            "WHERE tbKontaPozaksiegowe.Id = " & lObjDok.ZapisWbP.Konto.Id & _
            " OR (tbTypyKontPoza.Typ = " & CInt(CTypKontaPoza.eTypPozaksiegowy.Koszty) & ")" & _
            " ORDER BY tbKontaPozaksiegowe.NrKontaValue", New CListItem(lObjDok.ZapisWbP.Konto.Id), Nothing)

      Case CDokumentPozaksiegowy.eRola.WBPrzychody
        'Konto przychodow
        ObjApp.FillAnyCbo(Me.CboKonto, "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + '  ' + " & _
            "tbKontaPozaksiegowe.Nazwa AS Nazwa FROM tbKontaPozaksiegowe INNER JOIN " & _
            "tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id " & _
            "WHERE tbKontaPozaksiegowe.Id = " & lObjDok.ZapisWbP.Konto.Id & _
            " OR (tbTypyKontPoza.Typ = " & CInt(CTypKontaPoza.eTypPozaksiegowy.Przychody) & ")" & _
            " ORDER BY tbKontaPozaksiegowe.NrKontaValue", New CListItem(lObjDok.ZapisWbP.Konto.Id), Nothing)
    End Select

    PVKlawisze()
  End Sub
  ''' <summary>
  ''' Copies the controls into Item; the entry objects are changed in place, so ZapisWbRachunek and
  ''' ZapisWbP must already exist.
  ''' </summary>
  Protected Overrides Sub PVFillObject()
    Dim lObjDok As CDokumentPozaksiegowy = Item

    Dim lObjZby As CZapisPozaksiegowy = Nothing
    Dim lObjZpoz As CZapisPozaksiegowy = Nothing
    lObjDok.Okres = New COkres(CType(Me.CboOkres.SelectedItem, CListItem).Id)
    lObjDok.DataDokumentu = Me.DtDataDokumentu.Value
    ' Event date and payment term always equal the document date on this form.
    lObjDok.DataZdarzenia = lObjDok.DataDokumentu
    lObjDok.TerminPlatnosci = lObjDok.DataDokumentu

    ' Auto-numbered types keep their number; typed text is ignored.
    If lObjDok.TypDokumentu.AutoNumer = CApp.YesNo.No Then lObjDok.NrDokumentu = Me.TxtNrDokumentu.Text

    lObjDok.Tresc = Me.TxtTresc.Text

    'zapis wb 
    lObjZby = Nothing
    lObjZby = lObjDok.ZapisWbRachunek
    lObjZby.Konto = New CKontoPozaksiegowe(CType(Me.CboKontoBank.SelectedItem, CListItem).Id, 0)
    lObjZby.Opis = Me.TxtTresc.Text

    'zapis pozaksiegowy
    lObjZpoz = Nothing
    lObjZpoz = lObjDok.ZapisWbP
    lObjZpoz.Opis = Me.TxtTresc.Text

    'kontrahent / konto rozrachunkow
    Select Case lObjDok.Rola
      ' No account is assigned here; for payment roles it is set only by the picker handler.
      Case CDokumentPozaksiegowy.eRola.WBWplata, _
           CDokumentPozaksiegowy.eRola.WBWyplata


      Case CDokumentPozaksiegowy.eRola.WBKoszty, _
           CDokumentPozaksiegowy.eRola.WBPrzychody
        lObjZpoz.Konto = New CKontoPozaksiegowe(CType(Me.CboKonto.SelectedItem, CListItem).Id, 0)
    End Select

    'kwoty
    Select Case lObjDok.Rola
      ' Sign rules: WBWplata makes both entries positive, WBWyplata both negative, WBKoszty bank
      ' negative and cost positive, WBPrzychody both positive.
      Case CDokumentPozaksiegowy.eRola.WBWplata
        lObjZby.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2))
        lObjZpoz.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2))
      Case CDokumentPozaksiegowy.eRola.WBWyplata
        lObjZby.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2)) * -1
        lObjZpoz.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2)) * -1

      Case CDokumentPozaksiegowy.eRola.WBKoszty
        lObjZby.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2)) * -1
        lObjZpoz.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2))
      Case CDokumentPozaksiegowy.eRola.WBPrzychody
        lObjZby.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2))
        lObjZpoz.Kwota = Math.Abs(PVToDecimal(Me.TxtKwota.Text, 2))
    End Select

  End Sub
  ''' <summary>
  ''' Recomputed after fill, picker events and role changes, so control states track the document.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim lObjDok As CDokumentPozaksiegowy = Item
    Dim lBoolEnabled As Boolean
    Dim lBoolEdit As Boolean
    Dim lBoolFakBO As Boolean

    MyBase.PVKlawisze()

    ' Posted documents or ones with references are read-only; edit also needs unsettled payments.
    lBoolEnabled = (Not lObjDok.Ksiegi And lObjDok.RefItems.Count = 0)
    lBoolEdit = lBoolEnabled And lObjDok.RozrachunkiRozliczone = False

    ' An opening-balance document in month 0 keeps its period and date fixed.
    lBoolFakBO = (lObjDok.Okres.Miesiac = 0 And _
                  lObjDok.TypDokumentu.Rola = CTypDokumentuPozaksiegowego.eRole.Bo)

    'okres ksiegowy
    Me.CboOkres.Enabled = (lObjDok.Id = 0) And lBoolFakBO = False

    'data dokumentu
    Me.DtDataDokumentu.Enabled = lBoolEdit And lBoolFakBO = False

    'nr dokumentu
    Me.TxtNrDokumentu.Enabled = ((lObjDok.TypDokumentu.AutoNumer = CApp.YesNo.No) And lBoolEdit)

    'tresc 
    Me.TxtTresc.Enabled = lBoolEdit

    'kwota
    Me.TxtKwota.Enabled = lBoolEdit

    'rola
    Me.CboRola.Enabled = lBoolEdit

    'kontrahent
    Select Case lObjDok.Rola
      Case CDokumentPozaksiegowy.eRola.WBWplata, _
           CDokumentPozaksiegowy.eRola.WBWyplata
        TxtKontrahent.Visible = True
        BtKontrahent.Visible = True
        BtKontrahent.Enabled = lBoolEdit
        CboKonto.Visible = False
      Case CDokumentPozaksiegowy.eRola.WBKoszty, _
           CDokumentPozaksiegowy.eRola.WbPrzychody
        TxtKontrahent.Visible = False
        BtKontrahent.Visible = False
        CboKonto.Visible = True
        CboKonto.Enabled = lBoolEdit
    End Select

    'akceptacja
    Dim lResult As Boolean = PVValidateForm().BResult
    ' OK/Save follow lBoolEnabled rather than lBoolEdit, so a document with settled payments can
    ' still be saved while its fields are locked.
    BtOk.Enabled = (lResult And lBoolEnabled)
    BtSave.Enabled = (lResult And lBoolEnabled)
  End Sub
  ''' <summary>
  ''' Missing selections return a message; a date outside the period or a non-numeric or zero amount
  ''' returns a bare failure, which only disables OK/Save.
  ''' </summary>
  Protected Overrides Function PVValidateForm() As CRet
    Dim lBoolResult As Boolean = True
    Dim lObjDok As CDokumentPozaksiegowy = Item

    If IsNothing(lObjDok.TypDokumentu) Then
      Return New CRet(False, "Nie wybrano typu dokumentu!")
    ElseIf IsNothing(Me.CboOkres.SelectedItem) Then
      Return New CRet(False, "Nie wybrano okresu księgowego!")
    ElseIf IsNothing(Me.CboRola.SelectedItem) Then
      Return New CRet(False, "Nie wybrano rodzaju operacji!")
    ElseIf lObjDok.TypDokumentu.AutoNumer = CApp.YesNo.No And _
           Trim(Me.TxtNrDokumentu.Text) = "" Then
      Return New CRet(False, "Brak numeru dokumentu!")
    Else
      If IsNothing(Me.CboOkres.SelectedItem) = False Then
        Dim lObjOkres As New COkres(CType(Me.CboOkres.SelectedItem, CListItem).Id)
        ' The date must fall within the chosen period's MinDate..MaxDate, bounds included.
        If Me.DtDataDokumentu.Value < lObjOkres.MinDate Or Me.DtDataDokumentu.Value > lObjOkres.MaxDate Then
          lBoolResult = False
        End If
      End If
      If (IsNumeric(Me.TxtKwota.Text) = False) OrElse (PVToDecimal(Me.TxtKwota.Text, 2) = 0) Then
        lBoolResult = False
      End If
      Return (New CRet(lBoolResult))
    End If
  End Function
  ''' <summary>
  ''' OK and SAVE first run the document's own Save validation and reach the base handler only if it
  ''' passes; other tags go straight to the base.
  ''' </summary>
  Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
    Dim lRet As New CRet
    Dim lObjDok As CDokumentPozaksiegowy = Item

    Select Case lStrTag
      Case "OK", "SAVE"
        lRet = lObjDok.Validate(CBaseDbObject.eValidateType.Save)
        If lRet.BResult Then
          lRet = MyBase.PVButtonClick(lStrTag)
        Else
          lRet.MessageBox("", MsgBoxStyle.Information)
        End If

        ' The caption is refreshed even when validation failed.
        Me.Text = lObjDok.FriendName & " " & lObjDok.TypDokumentu.Symbol & " " & lObjDok.NrDokumentu

      Case Else
        Return MyBase.PVButtonClick(lStrTag)
    End Select

    Return lRet
  End Function
  Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
    ' The picker is a shared instance from ObjApp; assigning it here hooks its events to this
    ' form.
    fKontaPoza = ObjApp.fPlanKontPoza
    fKontaPoza.Show()
    fKontaPoza.PVSetFocus()
  End Sub
  Private Sub frmDokumentPozaWb_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' Detach from the shared form so its later picks do not reach this window.
    fKontaPoza = Nothing
  End Sub

  ''' <summary>
  ''' Accepts only settlement accounts; the old ZapisWbP is removed and a new entry is added to
  ''' Zapisy and stored in ZapisWbP, so the collection and the property refer to the same entry.
  ''' </summary>
  Private Sub fKontaPoza_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fKontaPoza.PVFormEvent
    Dim lObjKontoP As CKontoPozaksiegowe
    Dim lObjDok As CDokumentPozaksiegowy = Item

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjKontoP = e.Item

        Select Case lObjKontoP.Typ.Typ
          Case CTypKontaPoza.eTypPozaksiegowy.Rozrachunki
            Dim lObjZapP As CZapisPozaksiegowy = lObjDok.ZapisWbP
            lObjDok.Zapisy.Remove(lObjZapP)

            lObjZapP = New CZapisPozaksiegowy(lObjDok)
            lObjZapP.Konto = New CKontoPozaksiegowe(lObjKontoP.Id, lObjKontoP.IdPozycjiSlownika)
            lObjDok.Zapisy.Add(lObjZapP)
            lObjDok.ZapisWbP = lObjZapP

            FillControlKontoP()
          Case Else
            MsgBox("Musisz wybrać konto kontrahenta / właściciela.")
        End Select

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        ' Dropping the reference stops events from a reopened picker reaching this form until the
        ' button is clicked again.
        fKontaPoza = Nothing
    End Select

    ' Runs for every event so OK/Save reflect the new entry.
    PVKlawisze()
  End Sub
  Private Sub CboRola_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRola.SelectedIndexChanged
    Dim lObjDok As CDokumentPozaksiegowy = Item

    ' Only a real role change discards the entry, so reselecting the same role keeps the chosen
    ' account or counterparty.
    if lObjDok.Rola <> CType(CboRola.SelectedItem, CListItem).Id then
      Dim lObjZapP As CZapisPozaksiegowy = lObjDok.ZapisWbP

      'usuniecie zapisu kliknietego w CboKonto
      lObjDok.Zapisy.Remove(lObjZapP)

      'dodanie nowego pustego zapisu do dokumentu
      lObjZapP = New CZapisPozaksiegowy(lObjDok)
      lObjDok.Zapisy.Add(lObjZapP)

      lObjDok.ZapisWbP = lObjZapP
  end if
   
    ' The role is set before the help text and FillControlKontoP, which both read it.
    lObjDok.Rola = CType(Me.CboRola.SelectedItem, CListItem).Id

    Select Case lObjDok.Rola
      Case CDokumentPozaksiegowy.eRola.WBWplata
        Me.TxtHelp.Text = "np. Wpłata właściciela"
        Me.LblKonto.Text = "Kontrahent"
      Case CDokumentPozaksiegowy.eRola.WBWyplata
        Me.TxtHelp.Text = "np. Zapłata kontrahentowi za fakturę"
        Me.LblKonto.Text = "Kontrahent"
      Case CDokumentPozaksiegowy.eRola.WBPrzychody
        Me.TxtHelp.Text = "np. Odsetki od salda rachunku"
        Me.LblKonto.Text = "Konto przychodów"
      Case CDokumentPozaksiegowy.eRola.WBKoszty
        Me.TxtHelp.Text = "np. Prowizja bankowa"
        Me.LblKonto.Text = "Konto kosztów"
    End Select

    FillControlKontoP()
  End Sub

End Class
