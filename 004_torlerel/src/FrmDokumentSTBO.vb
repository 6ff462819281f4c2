' Shows a fixed-asset document (a CDokumentST with its CSrodekTrwaly) in a form, lets the user
' edit it, and writes the edits back. PVFillForm copies the item into the controls and sets
' BAllowUpdate. PVKlawisze enables controls from that flag and the document kind's role,
' recomputes the derived amounts through FillWartosci, and enables OK/Save only when
' PVValidateForm passes. PVFillObject copies the controls back into the item. The supplier is
' picked in a non-modal dictionary window that reports back through an event, and the KST symbol
' is picked in a modal list.
Option Explicit On
Option Strict On

Imports System.Collections.Specialized

Public NotInheritable Class FrmDokumentSTBO
  Inherits frmBaseDbItem


#Region "Members"

  ''' <summary>
  ''' Declared WithEvents so FPozycjeSlownikow_PVFormEvent receives its OK and CLOSE events; at most
  ''' one window is held, and it is set to Nothing when it closes.
  ''' </summary>
  Private WithEvents FPozycjeSlownikow As frmPozycjeSlownikow

  ''' <summary>
  ''' Cache of the depreciation method for the combo's current Id, so FillWartosci queries the
  ''' database again only when the selection changes.
  ''' </summary>
  Private TmpMetodaAmortyzacji As CMetodaAmortyzacjiST
  Private TmpCzestotliwosc As CSrodekTrwaly.ECzestotliwosc = CSrodekTrwaly.ECzestotliwosc.Brak

  ''' <summary>
  ''' Set only in PVFillForm; until then it stays False and PVKlawisze keeps the editable fields
  ''' disabled.
  ''' </summary>
  Private BAllowUpdate As Boolean = False

  ''' <summary>
  ''' Supplies the name/value list of KST symbols shown by the SYMBOLKST button.
  ''' </summary>
  Private ToolsSrodkiTrwale As New CToolsSrodkiTrwale(ObjApp)

#End Region

#Region "Methods"

  ''' <summary>
  ''' Loads the item into the controls; each lookup combo is refilled by query and preselected with
  ''' the asset's current Id when one exists, otherwise left without a preset choice.
  ''' </summary>
  Protected Overrides Sub PVFillForm()
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)

    Me.Text = DokumentST.RodzajDokumentuST.Nazwa & " - " & DokumentST.NrDokumentu

    'Jeżeli dokument nie ma okresu to przypisujemy mu domyślny okres systemowy
    If IsNothing(DokumentST.Okres) Then
      ' A document without a period gets the period that contains the current user's system date,
      ' so CboOkres always has an Id to preselect below.
      DokumentST.Okres = New COkres(ObjApp.Db)
      DokumentST.Okres.Fill(ObjApp.Okresy.ItemByDate(ObjApp.CurrentUser.Config.DataSystemowa).Id)
    End If

    ' Captured once per fill; PVKlawisze reads it to decide which controls may be edited.
    BAllowUpdate = DokumentST.AllowUpdate()

    ObjApp.Okresy.FillCbo(CboOkres, New CListItem(DokumentST.Okres.Id))

    DtDataDokumentu.Value = DokumentST.DataDokumentu
    DtDataZdarzenia.Value = DokumentST.DataZdarzenia
    TxtNrDokumentu.Text = DokumentST.NrDokumentu
    TxtNrDokumentuOT.Text = DokumentST.SrodekTrwaly.NrDokumentuOT

    TxtNazwa.Text = DokumentST.SrodekTrwaly.Nazwa
    DtDataNabycia.Value = DokumentST.SrodekTrwaly.DataNabycia
    If Not IsNothing(DokumentST.SrodekTrwaly.SposobNabycia) Then
      ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", New CListItem(DokumentST.SrodekTrwaly.SposobNabycia.Id))
    Else
      ObjApp.FillAnyCbo(CboSposobNabycia, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa")
    End If
    TxtNrDokNabycia.Text = DokumentST.SrodekTrwaly.NrDokNabycia
    DtDataPrzDoUzytk.Value = DokumentST.SrodekTrwaly.DataPrzDoUzytk
    If Not IsNothing(DokumentST.SrodekTrwaly.Dostawca) Then
      TxtDostawca.Text = DokumentST.SrodekTrwaly.Dostawca.Nazwa
    Else
      TxtDostawca.Text = ""
    End If
    TxtNrInwentarzowy.Text = DokumentST.SrodekTrwaly.NrInwentarzowy
    TxtSymbolKST.Text = DokumentST.SrodekTrwaly.SymbolKST
    TxtNrFabryczny.Text = DokumentST.SrodekTrwaly.NrFabryczny

    CSrodekTrwaly.FillCboRodzaj(CboRodzajST, DokumentST.SrodekTrwaly.Rodzaj)
    If Not IsNothing(DokumentST.SrodekTrwaly.PodgrupaST) Then
      ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa", New CListItem(DokumentST.SrodekTrwaly.PodgrupaST.Id))
    Else
      ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT PG.Id, G.Nazwa + ' - ' + PG.Nazwa AS Nazwa FROM tbGrupyST G INNER JOIN tbPodgrupyST PG ON G.Id = PG.IdGrupyST ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa")
    End If
    If Not IsNothing(DokumentST.MiejsceUzytkowania) Then
      ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa", New CListItem(DokumentST.MiejsceUzytkowania.Id))
    Else
      ObjApp.FillAnyCbo(CboMiejsceUzytkowania, "SELECT Id, Nazwa FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa")
    End If
    If Not IsNothing(DokumentST.SrodekTrwaly.MetodaAmortyzacji) Then
      ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", New CListItem(DokumentST.SrodekTrwaly.MetodaAmortyzacji.Id))
    Else
      ObjApp.FillAnyCbo(CboMetodaAmortyzacji, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa")
    End If

    If Not IsNothing(DokumentST.SrodekTrwaly.Czestotliwosc) Then
      CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, DokumentST.SrodekTrwaly.Czestotliwosc)
    Else
      CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, CSrodekTrwaly.ECzestotliwosc.Miesiecznie)
    End If

    DtDataRozpAmort.Value = DokumentST.SrodekTrwaly.DataRozpAmort

    ' The checkbox mirrors whether the asset already has a posting scheme; PVKlawisze lets it
    ' change only while the document Id is 0.
    ChkSchematKs.Checked = Not IsNothing(DokumentST.SrodekTrwaly.SchematKs)

    If Not IsNothing(DokumentST.SrodekTrwaly.SchematKs) Then
      ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa", New CListItem(DokumentST.SrodekTrwaly.SchematKs.Id))
    Else
      ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort, Nazwa")
    End If

    ' The pattern groups thousands with spaces, so 1234567.5 is shown as 1 234 567.50 with the
    ' culture's decimal separator.
    TxtWrPoczPod.Text = Format(DokumentST.WrPoczPod, "### ### ##0.00")
    TxtStawkaKSTPodProc.Text = Format(DokumentST.SrodekTrwaly.StawkaKSTPodProc, "0.00")
    TxtStawkaWsp.Text = Format(DokumentST.SrodekTrwaly.StawkaWsp, "0.00")
    TxtStawkaPodProc.Text = Format(DokumentST.SrodekTrwaly.StawkaPodProc, "0.00")
    TxtWrAmorPod.Text = Format(DokumentST.WrAmortPod, "### ### ##0.00")
    ' Fills the derived write-off and inventory fields from the values just loaded.
    FillWartosci()
  End Sub

  ''' <summary>
  ''' Writes the controls back, building each referenced entity anew and filling it by the Id
  ''' selected in its combo. PVValidateForm requires each of these combos to have a selection; a
  ''' Nothing selection here would fail when .Id is read.
  ''' </summary>
  Protected Overrides Sub PVFillObject()
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)

    DokumentST.Okres = New COkres(ObjApp.Db)
    DokumentST.Okres.Fill(CType(CboOkres.SelectedItem, CListItem).Id)
    DokumentST.DataDokumentu = DtDataDokumentu.Value
    DokumentST.DataZdarzenia = DtDataZdarzenia.Value
    ' The content text is always the document kind's name, not anything the user typed.
    DokumentST.Tresc = DokumentST.RodzajDokumentuST.Nazwa

    DokumentST.SrodekTrwaly.NrDokumentuOT = TxtNrDokumentuOT.Text

    DokumentST.SrodekTrwaly.Nazwa = TxtNazwa.Text
    ' .Date drops the picker's time part, so only the calendar day is stored.
    DokumentST.SrodekTrwaly.DataNabycia = DtDataNabycia.Value.Date

    DokumentST.SrodekTrwaly.SposobNabycia = New CSposobNabyciaST(ObjApp.Db)
    DokumentST.SrodekTrwaly.SposobNabycia.Fill(CType(CboSposobNabycia.SelectedItem, CListItem).Id)
    DokumentST.SrodekTrwaly.NrDokNabycia = TxtNrDokNabycia.Text
    DokumentST.SrodekTrwaly.DataPrzDoUzytk = DtDataPrzDoUzytk.Value.Date
    DokumentST.SrodekTrwaly.NrInwentarzowy = TxtNrInwentarzowy.Text
    DokumentST.SrodekTrwaly.SymbolKST = TxtSymbolKST.Text
    DokumentST.SrodekTrwaly.NrFabryczny = TxtNrFabryczny.Text

    ' The combo item's Id is stored as the ERodzaj enum value, so combo Ids must match that enum.
    DokumentST.SrodekTrwaly.Rodzaj = CType(CType(CboRodzajST.SelectedItem, CListItem).Id, CSrodekTrwaly.ERodzaj)
    DokumentST.SrodekTrwaly.PodgrupaST = New CPodgrupaST(ObjApp.Db)
    DokumentST.SrodekTrwaly.PodgrupaST.Fill(CType(CboPodgrupaST.SelectedItem, CListItem).Id)
    DokumentST.MiejsceUzytkowania = New CMiejsceUzytkowaniaST(ObjApp.Db)
    DokumentST.MiejsceUzytkowania.Fill(CType(CboMiejsceUzytkowania.SelectedItem, CListItem).Id)
    DokumentST.SrodekTrwaly.MetodaAmortyzacji = New CMetodaAmortyzacjiST(ObjApp.Db)
    DokumentST.SrodekTrwaly.MetodaAmortyzacji.Fill(CType(CboMetodaAmortyzacji.SelectedItem, CListItem).Id)

    DokumentST.SrodekTrwaly.Czestotliwosc = CType(CType(CboCzestotliwosc.SelectedItem, CListItem).Id, CSrodekTrwaly.ECzestotliwosc)


    ' The start of depreciation is always stored as the first day of the chosen month; a date on
    ' the 17th becomes the 1st of that month.
    DokumentST.SrodekTrwaly.DataRozpAmort = CDate(Format(DtDataRozpAmort.Value.Date, "yyyy-MM-01"))

    DokumentST.WrPoczPod = PVToDecimal(TxtWrPoczPod.Text, 2)
    DokumentST.SrodekTrwaly.StawkaKSTPodProc = PVToDecimal(TxtStawkaKSTPodProc.Text, 2)
    DokumentST.SrodekTrwaly.StawkaWsp = PVToDecimal(TxtStawkaWsp.Text, 2)
    DokumentST.SrodekTrwaly.StawkaPodProc = PVToDecimal(TxtStawkaPodProc.Text, 2)
    DokumentST.WrAmortPod = PVToDecimal(TxtWrAmorPod.Text, 2)

    ' An unchecked box removes any scheme from the asset instead of leaving the old one.
    If (ChkSchematKs.Checked) Then
      DokumentST.SrodekTrwaly.SchematKs = New CSchematKsST(ObjApp.Db)
      DokumentST.SrodekTrwaly.SchematKs.Fill(CType(CboSchematKs.SelectedItem, CListItem).Id)
    Else
      DokumentST.SrodekTrwaly.SchematKs = Nothing
    End If

  End Sub

  ''' <summary>
  ''' Recomputes monthly and yearly write-offs and the inventory value from the text fields and the
  ''' selected method. BErr starts True and stays True only if all four amount and rate fields are
  ''' numeric.
  ''' </summary>
  Private Sub FillWartosci()
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)

    Dim BErr As Boolean = True

    If Not IsNumeric(TxtWrPoczPod.Text) Then
      BErr = False
    End If

    If Not IsNumeric(TxtWrAmorPod.Text) Then
      BErr = False
    End If

    If Not IsNumeric(TxtStawkaWsp.Text) Then
      BErr = False
    End If

    If Not IsNumeric(TxtStawkaKSTPodProc.Text) Then
      BErr = False
    End If

    ' Without a selected method or frequency nothing is recomputed and the fields keep their
    ' previous text.
    If IsNothing(CboMetodaAmortyzacji.SelectedItem) = True Or IsNothing(CboCzestotliwosc.SelectedItem) = True Then
      Exit Sub
    End If

    If BErr = False Then
      ' Any non-numeric input zeroes only the two write-off fields; the rate and inventory fields
      ' are left as typed.
      FillWartosci0()
    Else
      ' OrElse is needed: with no cached method yet, reading TmpMetodaAmortyzacji.Id would fail.
      If IsNothing(TmpMetodaAmortyzacji) = True OrElse CType(CboMetodaAmortyzacji.SelectedItem, CListItem).Id <> TmpMetodaAmortyzacji.Id Then
        TmpMetodaAmortyzacji = New CMetodaAmortyzacjiST(ObjApp.Db)
        TmpMetodaAmortyzacji.Fill(CType(CboMetodaAmortyzacji.SelectedItem, CListItem).Id)
      End If

      Dim lDWartoscPoczatkowa As Decimal = PVToDecimal(TxtWrPoczPod.Text, 2)
      Dim lDStawkaKST As Decimal = PVToDecimal(TxtStawkaKSTPodProc.Text, 2)
      Dim lDStawkaWsp As Decimal = PVToDecimal(TxtStawkaWsp.Text, 2)

      ' The method's role decides the calculation. A one-off method forces the rates to their full
      ' values and writes off the whole initial value both monthly and yearly. A linear method
      ' multiplies the KST rate by the coefficient, for example 20 × 1.5 = 30. Any other role
      ' zeroes every rate and write-off.
      Select Case TmpMetodaAmortyzacji.Rola
        Case CMetodaAmortyzacjiST.ERola.Jednorazowa
          TxtStawkaKSTPodProc.Text = "100"
          TxtStawkaWsp.Text = "1"
          TxtStawkaPodProc.Text = "100"
          TxtOdpisMiesieczny.Text = Format(lDWartoscPoczatkowa, "")
          TxtOdpisRoczny.Text = Format(lDWartoscPoczatkowa, "")
        Case CMetodaAmortyzacjiST.ERola.Liniowa
          TxtStawkaPodProc.Text = CStr(PVToDecimal(CStr(lDStawkaKST * lDStawkaWsp), 2))
          TxtOdpisMiesieczny.Text = Format(CSrodekTrwaly.WrOdpisMiesieczny(lDWartoscPoczatkowa, lDStawkaKST, lDStawkaWsp, TmpMetodaAmortyzacji.Rola), "### ### ##0.00")
          TxtOdpisRoczny.Text = Format(CSrodekTrwaly.WrOdpisRoczny(lDWartoscPoczatkowa, lDStawkaKST, lDStawkaWsp, TmpMetodaAmortyzacji.Rola), "### ### ##0.00")
        Case Else
          TxtStawkaKSTPodProc.Text = "0"
          TxtStawkaWsp.Text = "0"
          TxtStawkaPodProc.Text = "0"
          TxtOdpisMiesieczny.Text = "0"
          TxtOdpisRoczny.Text = "0"
      End Select
      ' The inventory value is TxtWrPoczPod minus TxtWrAmorPod, for example 10000 - 2500 = 7500,
      ' and is recomputed on every call that passes the numeric checks.
      TxtWrInwentarzowa.Text = Format(PVToDecimal(TxtWrPoczPod.Text, 2) - PVToDecimal(TxtWrAmorPod.Text, 2), "")
    End If
  End Sub

  ''' <summary>
  ''' Used when the inputs are not numeric, so no stale write-off stays on screen.
  ''' </summary>
  Private Sub FillWartosci0()
    TxtOdpisMiesieczny.Text = "0"
    TxtOdpisRoczny.Text = "0"
  End Sub

  ''' <summary>
  ''' For the BO role the period and both document dates are locked. The start of depreciation and
  ''' TxtWrPoczPod are editable only for BO or OT. The posting scheme can be changed only while the
  ''' document Id is 0.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)

    CboOkres.Enabled = BAllowUpdate And (DokumentST.RodzajDokumentuST.Rola <> CRodzajDokumentuST.ERola.BO)
    DtDataDokumentu.Enabled = BAllowUpdate And (DokumentST.RodzajDokumentuST.Rola <> CRodzajDokumentuST.ERola.BO)
    DtDataZdarzenia.Enabled = BAllowUpdate And (DokumentST.RodzajDokumentuST.Rola <> CRodzajDokumentuST.ERola.BO)
    TxtNrDokumentu.Enabled = False
    TxtNazwa.Enabled = BAllowUpdate
    TxtNrDokumentuOT.Enabled = BAllowUpdate
    DtDataNabycia.Enabled = BAllowUpdate
    CboSposobNabycia.Enabled = BAllowUpdate
    TxtNrDokNabycia.Enabled = BAllowUpdate
    DtDataPrzDoUzytk.Enabled = BAllowUpdate
    BtDostawca.Enabled = BAllowUpdate
    TxtNazwa.Enabled = BAllowUpdate
    TxtNrInwentarzowy.Enabled = BAllowUpdate
    TxtSymbolKST.Enabled = BAllowUpdate
    BtSymbolKST.Enabled = BAllowUpdate
    TxtNrFabryczny.Enabled = BAllowUpdate

    CboRodzajST.Enabled = BAllowUpdate
    CboPodgrupaST.Enabled = BAllowUpdate
    CboMiejsceUzytkowania.Enabled = BAllowUpdate
    CboMetodaAmortyzacji.Enabled = BAllowUpdate
    CboCzestotliwosc.Enabled = BAllowUpdate
    DtDataRozpAmort.Enabled = BAllowUpdate And ((DokumentST.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO) Or (DokumentST.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT))
    TxtStawkaKSTPodProc.Enabled = BAllowUpdate
    TxtStawkaWsp.Enabled = BAllowUpdate
    TxtStawkaPodProc.Enabled = BAllowUpdate
    TxtWrAmorPod.Enabled = BAllowUpdate
    TxtWrInwentarzowa.Enabled = BAllowUpdate
    TxtOdpisMiesieczny.Enabled = False
    TxtOdpisRoczny.Enabled = False
    ChkSchematKs.Enabled = (DokumentST.Id = 0)
    CboSchematKs.Enabled = ChkSchematKs.Checked And (DokumentST.Id = 0)
    TxtWrPoczPod.Enabled = BAllowUpdate And ((DokumentST.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO) Or (DokumentST.RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT))

    Dim BResult As Boolean

    ' FillWartosci must run before validation, because PVValidateForm requires TxtWrInwentarzowa
    ' to be numeric and this call fills it.
    FillWartosci()

    BResult = PVValidateForm().BResult

    BtOk.Enabled = BResult
    BtSave.Enabled = BResult
  End Sub

  ''' <summary>
  ''' Returns only pass or fail, with no message. Most failures return at once; missing acquisition
  ''' document number, inventory number, factory number, KST symbol or scheme selection only clear
  ''' BResult, and the remaining checks still run.
  ''' </summary>
  Protected Overrides Function PVValidateForm() As CRet
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)
    Dim BResult As Boolean = True

    If IsNothing(CboOkres.SelectedItem) Then
      Return New CRet(False)
    End If

    Dim lOkres As New COkres(ObjApp.Db)
    lOkres.Fill(CType(CboOkres.SelectedItem, CListItem).Id)
    ' The document date must fall inside the selected period, bounds included.
    If Not (DtDataDokumentu.Value.Date >= lOkres.MinDate() And DtDataDokumentu.Value.Date <= lOkres.MaxDate()) Then
      Return New CRet(False)
    End If

    ' Together with the acquisition-date check below, this keeps acquisition date <= event date <=
    ' document date.
    If DtDataZdarzenia.Value.Date > DtDataDokumentu.Value.Date Then
      Return New CRet(False)
    End If

    If Trim(TxtNazwa.Text) = "" Then
      Return New CRet(False)
    End If
    If DtDataNabycia.Value.Date > DtDataZdarzenia.Value.Date Then
      Return New CRet(False)
    End If
    If Trim(TxtNrDokumentuOT.Text) = "" Then
      Return New CRet(False)
    End If
    If IsNothing(CboSposobNabycia.SelectedItem) Then
      Return New CRet(False)
    End If
    If Trim(TxtNrDokNabycia.Text) = "" Then
      BResult = False
    End If
    ' The supplier is read from the item, not from a control, because it is set only through the
    ' dictionary window's OK event.
    If IsNothing(DokumentST.SrodekTrwaly.Dostawca) Then
      Return New CRet(False)
    End If
    If Trim(TxtNazwa.Text) = "" Then
      BResult = False
    End If
    If Trim(TxtNrInwentarzowy.Text) = "" Then
      BResult = False
    End If
    If Trim(TxtNrFabryczny.Text) = "" Then
      BResult = False
    End If
    If Not IsNothing(CboRodzajST.SelectedItem) Then
      ' Only the asset kind whose combo Id is 1 requires a KST symbol.
      If CType(CboRodzajST.SelectedItem, CListItem).Id = 1 And Trim(TxtSymbolKST.Text) = "" Then
        BResult = False
      End If
    Else
      Return New CRet(False)
    End If

    If IsNothing(CboPodgrupaST.SelectedItem) Then
      Return New CRet(False)
    End If
    If IsNothing(CboMiejsceUzytkowania.SelectedItem) Then
      Return New CRet(False)
    End If
    If IsNothing(CboMetodaAmortyzacji.SelectedItem) Then
      Return New CRet(False)
    End If
    If IsNothing(CboCzestotliwosc.SelectedItem) Then
      Return New CRet(False)
    End If
    ' Compares full picker values including time, not just the calendar day.
    If DtDataRozpAmort.Value < DtDataPrzDoUzytk.Value Then
      Return New CRet(False)
    End If

    If Not IsNumeric(TxtWrPoczPod.Text) Then
      Return New CRet(False)
    Else
      If PVToDecimal(TxtWrPoczPod.Text, 2) < 0 Then
        Return New CRet(False)
      End If
    End If

    If Not IsNumeric(TxtStawkaKSTPodProc.Text) Then
      Return New CRet(False)
    Else
      ' KST rate must lie in 0..100 and the coefficient in 0..3, both bounds included.
      If PVToDecimal(TxtStawkaKSTPodProc.Text, 2) < 0 Or PVToDecimal(TxtStawkaKSTPodProc.Text, 2) > 100 Then
        Return New CRet(False)
      End If
    End If

    If Not IsNumeric(TxtStawkaWsp.Text) Then
      Return New CRet(False)
    Else
      If PVToDecimal(TxtStawkaWsp.Text, 2) < 0 Or PVToDecimal(TxtStawkaWsp.Text, 2) > 3 Then
        Return New CRet(False)
      End If
    End If

    If Not IsNumeric(TxtWrPoczPod.Text) Then
      Return New CRet(False)
    End If
    If Not IsNumeric(TxtWrAmorPod.Text) Then
      Return New CRet(False)
    End If
    If Not IsNumeric(TxtWrInwentarzowa.Text) Then
      Return New CRet(False)
    End If
    ' Ticking the scheme box requires a scheme to be chosen.
    If ChkSchematKs.Checked And IsNothing(CboSchematKs.SelectedItem) Then
      BResult = False
    End If

    Return New CRet(BResult)
  End Function

  ''' <summary>
  ''' Handles the form's own button tags and passes any other tag to the base form, returning its
  ''' result; the handled tags return a default CRet.
  ''' </summary>
  Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)
    Dim Ret As New CRet

    Select Case lStrTag
      Case "DOSTAWCA"
        ' An open dictionary window is brought to the front instead of opening a second one.
        If Not IsNothing(FPozycjeSlownikow) AndAlso Not FPozycjeSlownikow.IsDisposed Then
          FPozycjeSlownikow.Activate()
        Else
          FPozycjeSlownikow = New frmPozycjeSlownikow
          FPozycjeSlownikow.TypSlownika = CSlownik.eTypSlownika.Kontrahenci
          FPozycjeSlownikow.PVFillForm()
          ' Shown non-modal; the chosen supplier arrives later through
          ' FPozycjeSlownikow_PVFormEvent.
          FPozycjeSlownikow.Show()
        End If
      Case "SYMBOLKST"
        Dim List As NameValueCollection = ToolsSrodkiTrwale.SymboleKST()

        Dim F As New FrmNameValueList

        F.PVSetCollection(List)
        F.PVSetItem(TxtSymbolKST.Text)

        ' Only OK replaces the symbol; cancelling keeps the text already typed.
        If F.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
          TxtSymbolKST.Text = CStr(F.Item)
        End If
        ' The dialog is closed and disposed on every path after it returns.
        F.Close()
        F.Dispose()

      Case Else
        Return MyBase.PVButtonClick(lStrTag)
    End Select

    Return Ret
  End Function

  ''' <summary>
  ''' OK stores the chosen dictionary item as the asset's supplier and shows its name. CLOSE
  ''' disposes the window and clears the field, so the next DOSTAWCA click opens a new one.
  ''' </summary>
  Private Sub FPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles FPozycjeSlownikow.PVFormEvent
    Dim DokumentST As CDokumentST = CType(MyBase.Item, CDokumentST)

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        DokumentST.SrodekTrwaly.Dostawca = CType(e.Item, CPozycjaSlownika)
        TxtDostawca.Text = DokumentST.SrodekTrwaly.Dostawca.Nazwa

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        FPozycjeSlownikow.Dispose()
        FPozycjeSlownikow = Nothing
    End Select
  End Sub

  ''' <summary>
  ''' Snaps the depreciation start picker to the first day of its month at midnight. Setting Value
  ''' raises this handler once more, but that pass computes the same date, so the value does not
  ''' change again. The base handler runs for every picker.
  ''' </summary>
  Protected Overrides Sub PVOnDateTimePickerValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If sender Is DtDataRozpAmort Then
      DtDataRozpAmort.Value = New Date(DtDataRozpAmort.Value.Year, DtDataRozpAmort.Value.Month, 1)
    End If
    MyBase.PVOnDateTimePickerValueChanged(sender, e)
  End Sub


#End Region


End Class
