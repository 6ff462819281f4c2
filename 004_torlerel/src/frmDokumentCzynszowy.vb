''' <summary>
''' Edits one CDokumentCzynszowy on a frmBaseDbItem form. PVFillForm copies the item into the
''' controls, PVFillObject copies them back, and PVKlawisze runs after nearly every change to
''' re-enable controls, using PVValidateForm to decide whether OK and Save are allowed. Positions
''' are changed directly in the item's Pozycje collection through child windows (component picker,
''' component-set picker, position editor). Their PVFormEvent notifications add, replace or remove
''' positions and then redraw the list through FillListV. The Platnik and Wlasciciel chosen in the
''' resource picker are held in mvarLokalPlatnikWlasciciel and reach the item only in PVFillObject;
''' a picker reference set to Nothing on its close event lets the next request open it again.
''' </summary>
Public NotInheritable Class frmDokumentCzynszowy
    Inherits frmBaseDbItem
    ''' <summary>
    ''' Working copy of the Lokal/Platnik/Wlasciciel selection. PVFillForm and the fZasoby handler
    ''' replace it, and PVValidateForm, PVKlawisze and CtxMnu_Popup read it. Because PVKlawisze
    ''' dereferences its Lokal, it must hold a Lokal before controls are re-enabled.
    ''' </summary>
    Private mvarLokalPlatnikWlasciciel As New CLokalPlatnikWlasciciel
    ''' <summary>
    ''' Child windows whose PVFormEvent handlers below react to OK and close. A field is Nothing
    ''' while no window of that kind is attached, and the NEW/OPEN actions use that to avoid opening
    ''' a second one.
    ''' </summary>
    Private WithEvents fZasoby As frmZasoby
    Private WithEvents fPozycjaDokumentuCzynszowego As frmPozycjaDokumentuCzynszowego
    Private WithEvents fSkladniki As frmSkladniki
    Private WithEvents fZestawySkladnikow As frmZestawySkladnikow
    Private WithEvents fOdbiorcy As frmPozycjeSlownikow = Nothing


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDokumentCzynszowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies the items of the CtxNewSkladnik menu under the context menu's New entry, so the
        ' list's context menu offers the same component and component-set choices as the toolbar
        ' drop-down.
        CtxMnuSkladnikiNew.MergeMenu(CtxNewSkladnik)
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)

        ' Without a document type, nothing else can be filled, because both the visibility rules
        ' and the window title depend on it. The form is then left with its designer defaults.
        If IsNothing(lItem.TypDokumentu) OrElse lItem.TypDokumentu.Id = 0 Then
            MsgBox("Nie wybrano typu dokumentu!")
            Exit Sub
        End If

        Select Case lItem.TypDokumentu.Typ
            ' Only these three document types show the Odbiorca controls. For any other type the
            ' Lokal group is shrunk to end 30 pixels below the Lokal/Platnik/Wlasciciel text box,
            ' which hides the space they occupied.
            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat, CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie, CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek
                ChkOdbiorca.Visible = True
                TxtOdbiorca.Visible = True
                BtOdbiorca.Visible = True
            Case Else
                ChkOdbiorca.Visible = False
                TxtOdbiorca.Visible = False
                BtOdbiorca.Visible = False
                GBoxLokal.Height = TxtLokalPlatnikWlasciciel.Top + TxtLokalPlatnikWlasciciel.Height + 30
        End Select

        ' Stretches the positions list to 16 pixels above the bottom of its group box. This runs
        ' after the Lokal group may have been resized.
        ListVPozycje.Height = GBoxPozycje.Height - ListVPozycje.Top - 16

        Me.Text = lItem.FriendName + " " + lItem.TypDokumentu.Nazwa + " nr " + lItem.NrDokumentu

        'Lokal/Platnik/Wlasciciel
        mvarLokalPlatnikWlasciciel = New CLokalPlatnikWlasciciel(lItem.Lokal, lItem.Platnik, lItem.Wlasciciel, Nothing)
        ' Rebuilds the working selection from the item, so validation and the Lokal-dependent
        ' toolbar rule see the stored values.
        TxtLokalPlatnikWlasciciel.Text = mvarLokalPlatnikWlasciciel.ToText

        'Odbiorca
        If Not IsNothing(lItem.Odbiorca) Then
            ChkOdbiorca.Checked = True
            TxtOdbiorca.Text = lItem.Odbiorca.Nazwa + ", " + lItem.Odbiorca.Adres
        Else
            ChkOdbiorca.Checked = False
            TxtOdbiorca.Text = ""
        End If

        'Okres
        ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lItem.Okres.Id & " OR (Status = 0 AND Miesiac > 0)" & " ORDER BY Rok, Miesiac", New CListItem(lItem.Okres.Id), Nothing)

        'Data dokumentu
        DtDataDokumentu.Value = lItem.DataDokumentu

        'Data sprzedazy
        DtDataSprzedazy.Value = lItem.DataZdarzenia

        'Nr dokumentu
        TxtNrDokumentu.Text = lItem.NrDokumentu

        'Data od - do
        DtDataOd.Value = lItem.DataOd.Date
        DtDataDo.Value = lItem.DataDo.Date

        'Tresc
        TxtTresc.Text = lItem.Tresc

        'Tekst dolączony
        If Not IsNothing(lItem.Tekst) Then
            ' Both branches load the same list. They differ only in the item to select: the stored
            ' text, or the Id 0 "Brak" entry when the document has no text. PVFillObject treats Id
            ' 0 as no text.
            ObjApp.FillAnyCbo(CboTekst,
                             "SELECT Id, CONVERT(varchar(10), Data, 21) + ' - ' + Nazwa AS Nazwa FROM tbTeksty" &
                             " WHERE Typ = 0" &
                             " ORDER BY Data DESC, Nazwa ",
                             New CListItem(lItem.Tekst.Id, Format(lItem.Tekst.Data, "yyyy-MM-dd") & " - " & lItem.Tekst.Nazwa),
                             New CListItem(0, "Brak")
                             )
        Else
            ObjApp.FillAnyCbo(CboTekst,
                             "SELECT Id, CONVERT(varchar(10), Data, 21) + ' - ' + Nazwa AS Nazwa FROM tbTeksty" &
                             " WHERE Typ = 0" &
                             " ORDER BY Data DESC, Nazwa ",
                             New CListItem(0, "Brak"),
                             New CListItem(0, "Brak")
                             )
        End If

        'Sposob zaplaty
        If Not IsNothing(lItem.SposobZaplaty) Then
            ' When a payment method is stored, the stored due date is kept. Otherwise the due date
            ' defaults to the document date plus the type's DniTerminuPlatnosci. For example, a
            ' document dated on the 1st with 14 days gets a due date on the 15th.
            ObjApp.FillAnyCbo(CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", New CListItem(lItem.SposobZaplaty.Id), Nothing)
            DtTerminPlatnosci.Value = lItem.TerminPlatnosci
        Else
            ObjApp.FillAnyCbo(CboSposobZaplaty, "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa", New CListItem(0), Nothing)
            DtTerminPlatnosci.Value = lItem.DataDokumentu.AddDays(lItem.TypDokumentu.DniTerminuPlatnosci)
        End If

        ChkMpp.Checked = (lItem.Mpp = CApp.YesNo.Yes)

        'Kwota
        TxtKwota.Text = Format(lItem.WrBrutto, "### ### ##0.00")

        ChkOkresFa.Checked = lItem.OkresFa = CApp.YesNo.Yes

        TxtKsefNumber.Text = lItem.KsefNumber

        ' FillListV also refreshes the amount and ends with PVKlawisze, so the enabled state is
        ' worked out only after all controls above are filled.
        FillListV()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)

        'Okres
        lItem.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)

        'Daty
        lItem.DataDokumentu = DtDataDokumentu.Value
        lItem.DataZdarzenia = DtDataSprzedazy.Value

        'Data od - do
        lItem.DataOd = DtDataOd.Value
        lItem.DataDo = DtDataDo.Value

        'Nr dokumentu
        If lItem.TypDokumentu.AutoNumer = CApp.YesNo.No Then
            ' With automatic numbering the number is not taken from the text box, so the item
            ' keeps whatever number it already holds.
            lItem.NrDokumentu = TxtNrDokumentu.Text
        End If

        'Tresc
        lItem.Tresc = TxtTresc.Text

        'Tekst dolączony
        If CType(CboTekst.SelectedItem, CListItem).Id > 0 Then
            ' Id 0 is the "Brak" entry added in PVFillForm, so any non-positive Id clears the
            ' attached text.
            lItem.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        Else
            lItem.Tekst = Nothing
        End If

        'Lokal/Platnik/Wlasciciel
        lItem.Lokal = mvarLokalPlatnikWlasciciel.Lokal
        lItem.Platnik = mvarLokalPlatnikWlasciciel.Platnik
        lItem.Wlasciciel = mvarLokalPlatnikWlasciciel.Wlasciciel

        'Sposob zaplaty
        lItem.SposobZaplaty = New CSposobZaplaty(CType(CboSposobZaplaty.SelectedItem, CListItem).Id)

        'Termin platnosci
        lItem.TerminPlatnosci = DtTerminPlatnosci.Value

        'Mpp
        If ChkMpp.Checked Then
            lItem.Mpp = CApp.YesNo.Yes
        Else
            lItem.Mpp = CApp.YesNo.No
        End If

        'OkresFa
        If ChkOkresFa.Checked Then
            lItem.OkresFa = CApp.YesNo.Yes
        Else
            lItem.OkresFa = CApp.YesNo.No
        End If

        'NrKsef
        lItem.KsefNumber = TxtKsefNumber.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lStatusOK As Boolean
        Dim lIsCorrectData As Boolean

        MyBase.PVKlawisze()

        ' Status is converted to Boolean, so any nonzero status allows editing and zero locks
        ' every editable control below, including OK and Save.
        lStatusOK = (lItem.Status)

        ' Lokal, period and document date can change only on an unsaved document (Id 0). After the
        ' first save they stay fixed.
        BtLokalPlatnikWlasciciel.Enabled = (lItem.Id = 0)
        CboOkres.Enabled = (lItem.Id = 0) And lStatusOK
        DtDataDokumentu.Enabled = (lItem.Id = 0) And lStatusOK
        DtDataSprzedazy.Enabled = lStatusOK
        TxtNrDokumentu.Enabled = (lItem.TypDokumentu.AutoNumer = CApp.YesNo.No) And lStatusOK
        DtDataOd.Enabled = lStatusOK
        DtDataDo.Enabled = lStatusOK
        TxtTresc.Enabled = lStatusOK
        CboTekst.Enabled = lStatusOK
        TxtKwota.Enabled = False
        CboSposobZaplaty.Enabled = lStatusOK
        DtTerminPlatnosci.Enabled = lStatusOK
        ChkOdbiorca.Enabled = lStatusOK
        ' The Odbiorca picker button follows the check box, so unchecking it (which also clears
        ' the Odbiorca) disables the picker.
        BtOdbiorca.Enabled = ChkOdbiorca.Checked And lStatusOK

        ' Adding positions through the toolbar also needs a Lokal with a positive Id, because the
        ' quantities and prices of new positions are read from the Lokal.
        TBarSkladniki.Enabled = lStatusOK And (mvarLokalPlatnikWlasciciel.Lokal.Id > 0)
        TBarSkladnikiNew.Enabled = lStatusOK
        ' Open and Delete need exactly one selected row, because PVButtonClick indexes
        ' SelectedItems(0) to find the position.
        TBarSkladnikiDelete.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)
        TBarSkladnikiOpen.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)

        CtxMnuSkladnikiNew.Enabled = lStatusOK
        CtxMnuSkladnikiOpen.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)
        CtxMnuSkladnikiDelete.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)

        ' The MPP flag can be edited only for FakturaVat documents.
        ChkMpp.Enabled = (lItem.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat) And lStatusOK
        ChkOkresFa.Enabled = ((lItem.TypDokumentu.Ksef And lStatusOK = True) <> 0)

        ' Validation runs on every refresh, so OK and Save follow the current control values, not
        ' only the values stored in the item.
        lIsCorrectData = PVValidateForm.BResult
        BtOK.Enabled = lIsCorrectData And (lStatusOK)
        BtSave.Enabled = lIsCorrectData And (lStatusOK)
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As CRet
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)

        lRet = New CRet(True)

        ' The checks up to the End If return at the first failure, each with its own message. The
        ' later checks only clear BResult, so they block OK and Save without a message.
        If IsNothing(lItem.TypDokumentu) Then
            Return New CRet(False, "Nie wybrano typu dokumentu!")
        ElseIf IsNothing(mvarLokalPlatnikWlasciciel.Lokal) Or IsNothing(mvarLokalPlatnikWlasciciel.Platnik) Or IsNothing(mvarLokalPlatnikWlasciciel.Wlasciciel) Then
            Return New CRet(False, "Nie wybrano lokalu i płatnika!")
        ElseIf IsNothing(CboOkres.SelectedItem) Then
            Return New CRet(False, "Nie wybrano okresu księgowego!")
        ElseIf lItem.TypDokumentu.AutoNumer = CApp.YesNo.No And Trim(TxtNrDokumentu.Text) = "" Then
            Return New CRet(False, "Brak numeru dokumentu!")
        ElseIf IsNothing(CboSposobZaplaty.SelectedItem) Then
            Return New CRet(False, "Nie wybrano sposobu zapłaty!")
        End If

        If Not IsNothing(CboOkres.SelectedItem) Then
            Dim lOkres As New COkres(CType(CboOkres.SelectedItem, CListItem).Id)

            If DateDiff(DateInterval.Day, DtDataDokumentu.Value, DtDataSprzedazy.Value) > 95 Then
                Return New CRet(False, "Data wystawienia dokumentu nie może być wcześniejsz niż data sprzedaży!")
            End If

        End If

        'Platnik
        If IsNothing(mvarLokalPlatnikWlasciciel.Lokal.Platnik(DtDataDokumentu.Value)) Then
            lRet.BResult = False
        End If

        'Odbiorca
        If ChkOdbiorca.Checked And IsNothing(lItem.Odbiorca) Then
            lRet.BResult = False
        End If

        'NrKsef
        If TxtKsefNumber.Text <> "" Then
            If Not CKsefTools.IsValidKsefNumber(TxtKsefNumber.Text) Then
                Return New CRet(False)
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Redraws the positions list from lItem.Pozycje in collection order, so row N of the list is
    ''' position N. OPENSKLADNIK and DELETESKLADNIK depend on this when they use a row index as a
    ''' collection index. The row whose position Index equals IndexPozycji is selected and scrolled
    ''' into view; by default that is Index 0, the first row.
    ''' </summary>
    Private Sub FillListV(Optional ByVal IndexPozycji As Integer = 0)
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lPozycja As CPozycjaDokumentuCzynszowego
        Dim lItemLv As ListViewItem

        ListVPozycje.SuspendLayout()

        ListVPozycje.Items.Clear()

        'CenaNetto/CenaBrutto
        If lItem.VatOd = CApp.eVatOd.Netto Then
            CHListVPozycjeCena.Text = "Cena netto"
        Else
            CHListVPozycjeCena.Text = "Cena brutto"
        End If

        For Each lPozycja In lItem.Pozycje
            ' The row number shown is Index + 1, so Index 0 appears as 1.
            lItemLv = ListVPozycje.Items.Add(CType(lPozycja.Index + 1, String))

            lItemLv.SubItems.Add(lPozycja.Skladnik.Nazwa)
            lItemLv.SubItems.Add(Format(lPozycja.Ilosc, "### ##0.0000"))
            lItemLv.SubItems.Add(lPozycja.Jm.Nazwa)

            If lItem.VatOd = CApp.eVatOd.Netto Then
                lItemLv.SubItems.Add(Format(lPozycja.CenaNetto, "### ### ##0.00"))
            Else
                lItemLv.SubItems.Add(Format(lPozycja.CenaBrutto, "### ### ##0.00"))
            End If

            lItemLv.SubItems.Add(lPozycja.StawkaVat.Nazwa)

            lItemLv.SubItems.Add(Format(lPozycja.WrNetto, "### ### ##0.00"))
            lItemLv.SubItems.Add(Format(lPozycja.WrVat, "### ### ##0.00"))
            lItemLv.SubItems.Add(Format(lPozycja.WrBrutto, "### ### ##0.00"))

            If lPozycja.Index = IndexPozycji Then
                lItemLv.Selected = True
                lItemLv.Focused = True
                lItemLv.EnsureVisible()
            End If

        Next

        ListVPozycje.ResumeLayout()

        ' Positions may have changed, so the total and the button states are refreshed together
        ' with the list.
        TxtKwota.Text = Format(lItem.WrBrutto, "### ### ##0.00")
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' A stricter rule than the one in PVKlawisze: in the menu, even the New entries need a Lokal
    ''' with a positive Id, besides an editable status.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lStatusOK As Boolean = (CBool(lItem.Status) And mvarLokalPlatnikWlasciciel.Lokal.Id > 0)

        CtxMnuSkladnikiNew.Enabled = lStatusOK
        CtxMnuSkladnikiOpen.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)
        CtxMnuSkladnikiDelete.Enabled = lStatusOK And (ListVPozycje.SelectedItems.Count = 1)

        CtxNewSkladnikSkladnik.Enabled = lStatusOK
        CtxNewSkladnikZestaw.Enabled = lStatusOK
    End Sub

    Private Sub TBarSkladniki_ButtonDropDown(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarSkladniki.ButtonDropDown
        ' The drop-down of the toolbar button shows the CtxNewSkladnik menu, so its entries are
        ' re-enabled before it opens.
        CtxMnu_Popup(CtxNewSkladnik, New EventArgs)
    End Sub

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lPozycja As CPozycjaDokumentuCzynszowego

        Select Case lStrTag
            Case "OKRESFA"
                MsgBox("OkresFA: Okres, którego dotyczy faktura - w przypadkach, o których mowa w art. 19a ust. 3 zdanie pierwsze i ust. 4 oraz ust. 5 pkt 4 ustawy", MsgBoxStyle.Information, "Okres FA")
            ' The component and component-set pickers are shared windows obtained from ObjApp. A
            ' new one is shown only when none is attached, and the chosen item arrives later
            ' through the matching PVFormEvent handler.
            Case "NEWSKLADNIK"
                If IsNothing(fSkladniki) Then
                    fSkladniki = ObjApp.fSkladniki
                    fSkladniki.Show()
                    fSkladniki.SetFocus()
                End If
            Case "NEWZESTAW"
                If IsNothing(fZestawySkladnikow) Then
                    fZestawySkladnikow = ObjApp.fZestawySkladnikow
                    fZestawySkladnikow.Show()
                    fZestawySkladnikow.SetFocus()
                End If
            Case "OPENSKLADNIK"
                ' The editor works on the position at the selected row's index. Its OK event
                ' replaces that position in place.
                If IsNothing(fPozycjaDokumentuCzynszowego) Then
                    fPozycjaDokumentuCzynszowego = New frmPozycjaDokumentuCzynszowego
                    fPozycjaDokumentuCzynszowego.Item = lItem.Pozycje(ListVPozycje.SelectedItems(0).Index)
                    fPozycjaDokumentuCzynszowego.Show()
                    fPozycjaDokumentuCzynszowego.PVSetFocus("DEFAULT")
                End If
            Case "DELETESKLADNIK"
                lPozycja = lItem.Pozycje(ListVPozycje.SelectedItems(0).Index)
                ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
                ' After a deletion the list is redrawn and the first row is selected again.
                If MsgBox("Usunąć składnik " + lPozycja.Skladnik.Nazwa + "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.Pozycje.Remove(lPozycja)
                    FillListV()
                End If
            Case Else
                ' Tags that are not handled here go to the base form, and its result is returned
                ' unchanged.
                Return MyBase.PVButtonClick(lStrTag)

        End Select

        Return New CRet
    End Function

    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fSkladniki.PVFormEvent
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lSkladnik As CSkladnik
        Dim lPozycja As CPozycjaDokumentuCzynszowego
        Dim lRet As New CRet
        Dim lSkladnikDlaLokalu As CSkladnikDlaLokalu

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSkladniki = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lSkladnik = CType(e.Item, CSkladnik)
                ' A component already on the document is ignored, as is any pick made while the
                ' position editor is open. In both cases the pick produces no new position.
                If Not lItem.Pozycje.ExistSkladnik(lSkladnik) AndAlso IsNothing(fPozycjaDokumentuCzynszowego) Then
                    lPozycja = New CPozycjaDokumentuCzynszowego(lItem)

                    ' The Lokal's own settings for this component take priority over the
                    ' component's general unit, VAT rate and prices. Both branches build new
                    ' objects from the Ids.
                    lSkladnikDlaLokalu = lItem.Lokal.Skladniki.GetSkladnikDlaLokalu(lSkladnik)
                    If Not IsNothing(lSkladnikDlaLokalu) Then
                        lPozycja.Skladnik = New CSkladnik(lSkladnikDlaLokalu.Skladnik.Id)
                        lPozycja.Jm = New CJm(lSkladnikDlaLokalu.Jm.Id)
                        lPozycja.StawkaVat = New CStawkaVat(lSkladnikDlaLokalu.StawkaVat.Id)
                    Else
                        lPozycja.Skladnik = New CSkladnik(lSkladnik.Id)
                        lPozycja.Jm = New CJm(lSkladnik.Jm.Id)
                        lPozycja.StawkaVat = New CStawkaVat(lSkladnik.StawkaVat.Id)
                    End If

                    'Ilosc
                    Select Case lPozycja.Jm.Typ
                        Case CJm.eJmTyp.Lokal
                            lPozycja.Ilosc = 1
                        Case CJm.eJmTyp.M2
                            lPozycja.Ilosc = lItem.Lokal.Powierzchnia
                        Case CJm.eJmTyp.M2Dod
                            lPozycja.Ilosc = lItem.Lokal.PowierzchniaDod
                        Case CJm.eJmTyp.M2Dod2
                            lPozycja.Ilosc = lItem.Lokal.PowierzchniaDod2
                        Case CJm.eJmTyp.M2_M2Dod
                            lPozycja.Ilosc = lItem.Lokal.Powierzchnia + lItem.Lokal.PowierzchniaDod
                        Case CJm.eJmTyp.M2_M2Dod2
                            lPozycja.Ilosc = lItem.Lokal.Powierzchnia + lItem.Lokal.PowierzchniaDod2
                        Case CJm.eJmTyp.M2Dod_M2Dod2
                            lPozycja.Ilosc = lItem.Lokal.PowierzchniaDod + lItem.Lokal.PowierzchniaDod2
                        Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                            lPozycja.Ilosc = lItem.Lokal.Powierzchnia + lItem.Lokal.PowierzchniaDod + lItem.Lokal.PowierzchniaDod2
                        Case CJm.eJmTyp.Osoba
                            lPozycja.Ilosc = lItem.Lokal.IloscOsob
                        Case CJm.eJmTyp.Udzial
                            lPozycja.Ilosc = lItem.Lokal.Udzial
                        Case Else
                            lPozycja.Ilosc = lSkladnik.Ilosc
                    End Select

                    'Ceny
                    If Not IsNothing(lSkladnikDlaLokalu) Then
                        lPozycja.CenaNetto = lSkladnikDlaLokalu.CenaNetto
                        lPozycja.CenaBrutto = lSkladnikDlaLokalu.CenaBrutto
                    Else
                        lPozycja.CenaNetto = lSkladnik.CenaNetto
                        lPozycja.CenaBrutto = lSkladnik.CenaBrutto
                    End If

                    'Przelicz cene
                    Dim lOkres As COkres = lItem.Okres
                    If Not IsNothing(CboOkres.SelectedItem) Then
                        lOkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
                    End If
                    ' When the document's date range starts after the period's first day or ends
                    ' before its last day, the position is flagged for a proportional price. The
                    ' prices themselves are scaled only when the editor returns OK.
                    If DtDataOd.Value > lOkres.MinDate().Date Or DtDataDo.Value < lOkres.MaxDate().Date Then
                        lPozycja.BPrzeliczCene = True
                        lPozycja.DDataOd = DtDataOd.Value
                        lPozycja.DDataDo = DtDataDo.Value
                    End If

                    If IsNothing(fPozycjaDokumentuCzynszowego) Then
                        fPozycjaDokumentuCzynszowego = New frmPozycjaDokumentuCzynszowego
                        fPozycjaDokumentuCzynszowego.Item = lPozycja
                        fPozycjaDokumentuCzynszowego.Show()
                        fPozycjaDokumentuCzynszowego.PVSetFocus("DEFAULT")
                    End If
                End If
        End Select
    End Sub

    Private Sub fZestawySkladnikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZestawySkladnikow.PVFormEvent
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lZestaw As CZestawSkladnikow
        Dim lSkladnikLokalDict As CSkladniki
        Dim lRet As CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZestawySkladnikow = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lZestaw = CType(e.Item, CZestawSkladnikow)

                ' AddZestawSkladnikow receives the full component collection, loaded with
                ' FillCollection(True), together with the chosen set.
                lSkladnikLokalDict = New CSkladniki(ObjApp.Db)
                lSkladnikLokalDict.FillCollection(True)

                lRet = lItem.AddZestawSkladnikow(lZestaw, lSkladnikLokalDict)
                If lRet.BResult Then
                    ' On success the list is redrawn with the last position (Count - 1) selected.
                    ' On failure the reason is shown and the list is not redrawn.
                    FillListV(lItem.Pozycje.Count - 1)
                Else
                    lRet.MessageBox("Przypisywanie zestawu składników", MsgBoxStyle.Information)
                End If
                PVKlawisze()
        End Select
    End Sub

    Private Sub fPozycjaDokumentuCzynszowego_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPozycjaDokumentuCzynszowego.PVFormEvent
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lPozycja As CPozycjaDokumentuCzynszowego

        Dim lDniWMiesiacu As Integer = 0
        Dim lDniWOkresie As Integer = 0
        Dim lIleRazyPrzeliczyc As Decimal = 1

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuCzynszowego = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lPozycja = CType(e.Item, CPozycjaDokumentuCzynszowego)

                'Przelicz cene
                If lPozycja.BPrzeliczCene Then
                    ' The factor is the inclusive day count of DDataOd..DDataDo divided by the
                    ' inclusive day count from PVFirstDateOfMonth(DDataOd) to
                    ' PVLastDateOfMonth(DDataDo). For example, with 21 and 30 days the factor is
                    ' 0.7, so a price of 100.00 becomes 70.00.
                    lDniWMiesiacu = CInt(DateDiff(DateInterval.Day, PVFirstDateOfMonth(lPozycja.DDataOd), PVLastDateOfMonth(lPozycja.DDataDo)) + 1)
                    lDniWOkresie = CInt(DateDiff(DateInterval.Day, lPozycja.DDataOd, lPozycja.DDataDo) + 1)
                    lIleRazyPrzeliczyc = CDec(lDniWOkresie) / CDec(lDniWMiesiacu)
                    lPozycja.CenaNetto = CDec(lPozycja.CenaNetto) * lIleRazyPrzeliczyc
                    lPozycja.CenaBrutto = CDec(lPozycja.CenaBrutto) * lIleRazyPrzeliczyc
                    ' Clearing the flag stops a later OK for the same position from scaling the
                    ' price a second time.
                    lPozycja.BPrzeliczCene = False
                End If

                ' A non-negative Index means the editor was opened on an existing position, which
                ' is replaced in place. Any other Index is treated as new, and the position is
                ' appended.
                If lPozycja.Index >= 0 Then
                    lItem.Pozycje(lPozycja.Index) = lPozycja
                Else
                    lItem.Pozycje.Add(lPozycja)
                End If

                FillListV(lPozycja.Index)

        End Select

    End Sub

    Private Sub DtTerminPlatnosci_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtTerminPlatnosci.ValueChanged
        PVKlawisze()
    End Sub

    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged
        PVKlawisze()
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' F2 opens the selected position, and Insert starts a new one only when the toolbar's New
    ''' button is enabled, so both keys follow the same rules as the buttons.
    ''' </summary>
    Private Sub ListVPozycje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycje.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If ListVPozycje.SelectedItems.Count = 1 Then
                    PVButtonClick("OPENSKLADNIK")
                    e.Handled = True
                End If

            Case Keys.Insert
                If TBarSkladnikiNew.Enabled Then
                    PVButtonClick("NEWSKLADNIK")
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub BtLokalPlatnikWlasciciel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLokalPlatnikWlasciciel.Click
        ' Reattaches to the shared resource picker each time. The selection comes back in
        ' fZasoby_PVFormEvent.
        fZasoby = ObjApp.fZasoby
        fZasoby.Show()
        fZasoby.PVSetFocus("DEFAULT")
    End Sub

    Private Sub frmDokumentCzynszowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fZasoby = Nothing
        fSkladniki = Nothing
        fZestawySkladnikow = Nothing
        fOdbiorcy = Nothing
    End Sub

    Private Sub fZasoby_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZasoby.PVFormEvent
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)
        Dim lLokal As CLokal
        Dim lfPlatnicyLokaluWybor As frmPlatnicyLokaluWybor
        Dim lPlatnicyLokaluWybor As CPlatnicyLokaluWybor = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picker is minimized, not closed, so it stays available for another pick.
                fZasoby.WindowState = FormWindowState.Minimized

                ' Only CLokal items are used. Picks of any other type leave the document
                ' unchanged.
                If TypeName(e.Item) = "CLokal" Then
                    lLokal = CType(e.Item, CLokal)

                    ' Several payers need a modal choice, and cancelling it leaves the current
                    ' selection unchanged. A single payer is taken directly. No payers gives only
                    ' a message.
                    If lLokal.Platnicy.Count > 1 Then
                        lPlatnicyLokaluWybor = New CPlatnicyLokaluWybor(lLokal, Nothing)
                        lfPlatnicyLokaluWybor = New frmPlatnicyLokaluWybor
                        lfPlatnicyLokaluWybor.Item = lPlatnicyLokaluWybor
                        If lfPlatnicyLokaluWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            lPlatnicyLokaluWybor = CType(lfPlatnicyLokaluWybor.Item, CPlatnicyLokaluWybor)
                        Else
                            lPlatnicyLokaluWybor = Nothing
                        End If
                        lfPlatnicyLokaluWybor.Dispose()
                        lfPlatnicyLokaluWybor = Nothing
                    ElseIf lLokal.Platnicy.Count = 1 Then
                        lPlatnicyLokaluWybor = New CPlatnicyLokaluWybor(lLokal, CType(lLokal.Platnicy(0), CPlatnikLokalu))
                    Else
                        MsgBox("Bark płatnika dla wybranego lokalu!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Wybór płatnika")
                    End If

                    If Not IsNothing(lPlatnicyLokaluWybor) Then
                        lItem.Lokal = lPlatnicyLokaluWybor.Lokal
                        mvarLokalPlatnikWlasciciel = New CLokalPlatnikWlasciciel(
                            lPlatnicyLokaluWybor.Lokal,
                            lPlatnicyLokaluWybor.PlatnikLokalu.Platnik,
                            lPlatnicyLokaluWybor.PlatnikLokalu.Wlasciciel,
                            Nothing
                            )
                        TxtLokalPlatnikWlasciciel.Text = mvarLokalPlatnikWlasciciel.ToText

                        ' The payer's default Odbiorca replaces the current one. If the payer has
                        ' none, unchecking the box makes ChkOdbiorca_CheckedChanged clear any
                        ' earlier Odbiorca.
                        If Not IsNothing(lPlatnicyLokaluWybor.PlatnikLokalu.Odbiorca) Then
                            lItem.Odbiorca = lPlatnicyLokaluWybor.PlatnikLokalu.Odbiorca
                            TxtOdbiorca.Text = lItem.Odbiorca.Nazwa
                            ChkOdbiorca.Checked = True
                        Else
                            ChkOdbiorca.Checked = False
                        End If
                    End If
                    PVKlawisze()
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZasoby = Nothing
        End Select
    End Sub

    Private Sub BtOdbiorca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOdbiorca.Click
        ' Opens the shared dictionary picker. The chosen entry arrives in fOdbiorcy_PVFormEvent.
        fOdbiorcy = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any)
        fOdbiorcy.Show()
        fOdbiorcy.PVSetFocus()
    End Sub

    Private Sub fOdbiorcy_PVFormEvent(ByVal sender As System.Object, ByVal e As torlerel.CFormEvent) Handles fOdbiorcy.PVFormEvent
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picked entry goes straight into the item. PVFillObject does not copy the
                ' Odbiorca.
                lItem.Odbiorca = CType(e.Item, CPozycjaSlownika)
                TxtOdbiorca.Text = lItem.Odbiorca.Nazwa + ", " + lItem.Odbiorca.Adres
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fOdbiorcy = Nothing
        End Select

        ' Runs for both OK and close, so the "checked but no Odbiorca" validation rule is
        ' evaluated again.
        PVKlawisze()
    End Sub

    Private Sub DtDataSprzedazy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataSprzedazy.ValueChanged
        PVKlawisze()
    End Sub

    Private Sub ChkOdbiorca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOdbiorca.CheckedChanged
        Dim lItem As CDokumentCzynszowy = CType(Item, CDokumentCzynszowy)

        ' Unchecking removes the Odbiorca from the item at once. Checking alone does not set one;
        ' the picker must be used.
        If ChkOdbiorca.Checked = False Then
            lItem.Odbiorca = Nothing
            TxtOdbiorca.Text = ""
        End If

        PVKlawisze()
    End Sub

    Private Sub ChkMpp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMpp.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub DtDataOd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataOd.ValueChanged
        ' Shows the inclusive length of the range. For example, from the 1st to the 30th of a
        ' month gives 29 + 1 = 30 dni.
        TxtDni.Text = DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) + 1 & " dni"
        PVKlawisze()
    End Sub

    Private Sub DtDataDo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDo.ValueChanged
        TxtDni.Text = DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) + 1 & " dni"
        PVKlawisze()
    End Sub

    Private Sub CboTekst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTekst.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
