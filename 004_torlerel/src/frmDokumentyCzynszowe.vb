''' <summary>
''' Lists rent documents in a read-only grid built on frmBaseDataGrid, and runs every action on them
''' from its menus: creating documents and corrections, posting, printing reports, building e-mail
''' shipments, exporting to CSV and submitting to Ksef. The PV overrides supply the base grid with
''' its SQL, columns, filter form, item forms and menu items, and menu clicks arrive in
''' PVButtonClick, where the tag string picks the action. Actions that need more input open
''' secondary forms held in WithEvents fields. Their PVFormEvent handlers finish the work, usually
''' by building a report or saved e-mail shipments, and then drop the reference. Grid rows become
''' CDokumentCzynszowy objects on demand through GetDbItemAtRow, GetSelectedItems and PVGetDbItem,
''' and the filter shown as Filtr decides both what the grid lists and which menu items are enabled.
''' </summary>
Public NotInheritable Class frmDokumentyCzynszowe
    Inherits torlerel.frmBaseDataGrid

#Region "Deklaracje"
    ''' <summary>
    ''' Filter form whose OK event produces the per-lokal components report (CReportDokCzSkInd). It
    ''' uses the same form class as fFiltrDokumentyCzSklBud, but it is a separate field, so each
    ''' instance reaches its own handler.
    ''' </summary>
    Private WithEvents fFiltrDokumentyCzSkl As frmFiltrDokumentyCzSkl
    ''' <summary>
    ''' Second instance of the same filter form, used for the per-building components report
    ''' (CReportDokCzSklBud). Only the field differs from fFiltrDokumentyCzSkl, and that alone
    ''' selects the other handler and report.
    ''' </summary>
    Private WithEvents fFiltrDokumentyCzSklBud As frmFiltrDokumentyCzSkl
    ''' <summary>
    ''' Correction form opened from the NEW branch for FakturaVatKorekta types. Its add and update
    ''' events refresh the grid and move focus to the saved document.
    ''' </summary>
    Private WithEvents fDokumentCzynszowyKorekta As frmDokumentCzynszowyKorekta
    ''' <summary>
    ''' Multi-year reports form. Any event it raises only clears this reference; the reports
    ''' themselves run inside that form.
    ''' </summary>
    Private WithEvents fCrossReports As frmCrossReports
    ''' <summary>
    ''' Print variant of the collective notifications form. On OK its handler turns the chosen
    ''' options into one printable report covering all matching owners.
    ''' </summary>
    Private WithEvents fDokCzPowWlDokPrint As frmPrintSendDokCzPowZbDok
    ''' <summary>
    ''' E-mail variant of the same form class, opened with the recipients option fixed to e-mail. On
    ''' OK its handler creates one saved e-mail shipment per qualifying owner.
    ''' </summary>
    Private WithEvents fDokCzPowWlDokSend As frmPrintSendDokCzPowZbDok
    ''' <summary>
    ''' Options form for the energy-shield notice. On OK the handler either prints the report for
    ''' the grid filter or, when that filter selects payers flagged for e-mail, creates one shipment
    ''' per qualifying document.
    ''' </summary>
    Private WithEvents fPrintTarczaEnergetyczna As FrmPrintTarczaEnergetyczna
#End Region

#Region "Dostepne uprawnienia"
    ''' <summary>
    ''' Names the permission area of this grid. The role is built against ObjApp.Db from the
    ''' DokumentyCzynszowe role value.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        'Sprawdzanie uprawnień
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyCzynszowe)
    End Function
#End Region

#Region "Opis elementu"
    ''' <summary>
    ''' Query behind the grid. Every lookup is an INNER JOIN except the recipient (POZSL) and the
    ''' payment method (SPZAP). A document missing its type, lokal, lokal type, building, osiedle,
    ''' nieruchomość, payer, owner or period row is therefore not listed at all, while the recipient
    ''' and payment-method columns can be DBNull. Payer, owner and recipient all come from
    ''' tbPozycjeSlownikow under three aliases. Rows are sorted by the Ksiegi flag first, so
    ''' documents with the same posting flag form one block, then by period, document type and
    ''' NrKolejny.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand

            ' Status is derived, not stored. Ksiegi = 1 becomes 'K', and any other value,
            ' including NULL, falls to the ELSE branch and becomes 'B'. The grid shows that letter
            ' in its narrow first column.
            lObjSqlCommand.Command = "SELECT DC.Id, DC.OwnerId, DC.IdOkresu, OKR.RokMiesiac, DC.KsefServiceName, DC.IdTypuDokumentu, TDC.Symbol AS SymbolTypuDokumentu, TDC.Nazwa AS NazwaTypuDokumentu, DC.NrKolejny, DC.DataDokumentu, DC.DataZdarzenia, DC.NrDokumentu, DC.Tresc, DC.TerminPlatnosci, DC.IdSposobuZaplaty, SPZAP.Nazwa AS NazwaSposobuZaplaty, DC.DataOd, DC.DataDo, DC.IdTekstu, DC.Ksiegi, CASE DC.Ksiegi WHEN 1 THEN 'K' ELSE 'B' END AS Status, DC.IdLokalu, " & _
                                     "LOK.NrLokalu, LOK.IdTypuLokalu, TLOK.Nazwa AS NazwaTypuLokalu, LOK.IdBudynku, BUD.Nazwa AS NazwaBudynku, BUD.Ulica AS UlicaBudynku, BUD.Poczta AS PocztaBudynku, BUD.IdOsiedla, OS.Nazwa AS NazwaOsiedla, BUD.IdNieruchomosci, NIER.Nazwa AS NazwaNieruchomosci, DC.IdPlatnika, PLAT.Nazwa AS NazwaPlatnika, " & _
                                     "PLAT.Miejscowosc AS MiejscowoscPlatnika, PLAT.Ulica AS UlicaPlatnika, PLAT.Poczta AS PocztaPlatnika, PLAT.Nip AS NipPlatnika, PLAT.EmailSendOplaty AS EmailSendOplatyPlatnik, DC.IdWlasciciela, WL.Nazwa AS NazwaWlasciciela, WL.Miejscowosc AS MiejscowoscWlasciciela, WL.Ulica AS UlicaWlasciciela,  WL.Poczta AS PocztaWlasciciela, WL.Nip AS NipWlasciciela," & _
                                     " WL.EmailSendOplaty AS EmailSendOplatyWlasciciel, DC.WrNetto, DC.WrVat, DC.WrBrutto, DC.VatOd, LOK.Powierzchnia, LOK.PowierzchniaDod, LOK.PowierzchniaDod2, DC.IdOdbiorcy, POZSL.Nazwa AS NazwaOdbiorcy, POZSL.Miejscowosc AS MiejscowoscOdbiorcy, POZSL.Ulica AS UlicaOdbiorcy, POZSL.Poczta AS PocztaOdbiorcy, POZSL.Nip AS NipOdbiorcy, POZSL.EmailSendOplaty AS EmailSendOplatyOdbiorca, DC.Mpp"

            lObjSqlCommand.From = "FROM  tbDokumentyCzynszowe AS DC INNER JOIN tbTypyDokumentowCzynszowych AS TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbTypyLokali AS TLOK ON LOK.IdTypuLokalu = TLOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbOsiedla AS OS ON BUD.IdOsiedla = OS.Id INNER JOIN tbNieruchomosci AS NIER ON BUD.IdNieruchomosci = NIER.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id INNER JOIN tbOkresy AS OKR ON DC.IdOkresu = OKR.Id LEFT OUTER JOIN tbPozycjeSlownikow AS POZSL ON DC.IdOdbiorcy = POZSL.Id LEFT OUTER JOIN tbSposobyZaplaty AS SPZAP ON DC.IdSposobuZaplaty = SPZAP.Id"

            lObjSqlCommand.OrderBy = "ORDER BY DC.Ksiegi, DC.IdOkresu, DC.IdTypuDokumentu, DC.NrKolejny"

            Return lObjSqlCommand
        End Get
    End Property
#End Region

#Region "Kolumny grida"
    ''' <summary>
    ''' Only nine of the selected fields become visible columns; the other fields stay in
    ''' BaseDataView, where FindRowInDataView looks rows up by "Id". The grid is set read-only with
    ''' full-row selection, so changes go through the item forms opened from it.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        ' The column with an empty header and width 20 holds the K/B letter computed by the query.
        lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("KsefServiceName", "Ksef", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("UlicaBudynku", "Ulica", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrLokalu", "Nr", 40, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaPlatnika", "Płatnik", 100, HorizontalAlignment.Left, "", True))
        ' Amount shown is the gross value (WrBrutto), right-aligned with a grouped two-decimal
        ' format.
        lObjColumns.Add(New CFormDataGridColumn("WrBrutto", "Kwota", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub
#End Region

#Region "Opcje menu"
    ''' <summary>
    ''' Builds the New, Print and Operations drop-downs after the base items. Each tag string set
    ''' here is matched literally in PVButtonClick and PVOnBaseMnuStripOpening, so renaming a tag
    ''' means changing it in all three places.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        'Nowa pozycja
        ObjApp.TypyDokumentowCzynszowych.FillCollection(True)
        ' Document types are reloaded every time the menus are built, and each type gets its own
        ' New entry tagged "NEW" plus its Id. For a type with Id 7 the tag is "NEW7", which
        ' PVButtonClick splits back into the prefix and the number 7.
        For Each lObjTypDokumentuCzynszowego As CTypDokumentuCzynszowego In ObjApp.TypyDokumentowCzynszowych
            Me.PVAddToolStripDropDownItem(Me.BaseToolStripNew, lObjTypDokumentuCzynszowego.Symbol & " " & lObjTypDokumentuCzynszowego.ToText, "NEW" & lObjTypDokumentuCzynszowego.Id, "", Nothing)
        Next

        ' The separator and the plus/minus correction sit under New rather than Operations. When
        ' the menu opens, the correction is enabled only for Naliczenie or Rachunek rows.
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripNew, "-", "", "SEPKOREKTAPLUSMINUS", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripNew, "Korekta dokumentu na (+) lub (-) za okres", "KOREKTAPLUSMINUS", "KOREKTAPLUSMINUS", Nothing)

        'Wydruki
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        ' The duplicate entry is created once, but the opening handler shows it only for
        ' FakturaVat and Rachunek documents, the two kinds whose report classes carry a Duplikat
        ' flag.
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Duplikat", "PRINTDOKUMENTDUPLIKAT", "PRINTDOKUMENTDUPLIKAT", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Powiadomienia dla właścicieli", "PRINTPOWIADOMIENIA", "PRINTPOWIADOMIENIA", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zbiorcze powiadomienia dla płatnika lub właściciela", "PRINT_DOK_CZ_POW_DOK_ZB", "PRINT_DOK_CZ_POW_DOK_ZB", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zbiorcze powiadomienia z podziałem na dokumenty", "PRINTPOWZBDOK", "PRINTPOWZBDOK", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zbiorcze zestawienie składników", "PRINTSKLADNIKI", "PRINTSKLADNIKI", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zestawienie składników dla budynków", "PRINTSKLBUD", "PRINTSKLBUD", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Zestawienie składników dla lokali", "PRINTSKIND", "PRINTSKIND", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Faktury / rachunki", "PRINTFAKTURY_RACHUNKI", "PRINTFAKTURY_RACHUNKI", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Miesięczne zestawienie vat", "PRINTZESTAWIENIEVAT", "PRINTZESTAWIENIEVAT", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Raporty wieloletnie", "PRINTCROSSREPORT", "PRINTCROSSREPORT", Nothing)

        ' Energy-shield entry; the opening handler hides it unless the year of the system date is
        ' one of the two years it tests.
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Informacja - Tarcza energetyczna", "PRINTTARCZAENERGETYCZNA", "PRINTTARCZAENERGETYCZNA", Nothing)


        'Operacje
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Księguj zaznaczone dokumenty!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Wyślij zaznaczony dokument pocztą e-mail", "SENDDOKUMENT", "SENDDOKUMENT", CApp.GetResIcon("SendMail"))
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Utwórz przesyłki e-mail dla zaznaczonych dokumentów", "SENDALL", "SENDALL", CApp.GetResIcon("SendMail"))
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Utwórz przesyłki e-mail w formie zbiorczych powiadomień", "SENDEMAILPOWZBDOK", "SENDEMAILPOWZBDOK", CApp.GetResIcon("SendMail"))

        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Eksportuj zaznaczone dokumenty", "GLOBALEXPORTDOKCZ", "GLOBALEXPORTDOKCZ", Nothing)

        ' The Ksef entry is created only when sending to Ksef is switched on in the configuration.
        ' The opening handler checks the same flag again, together with the document type, before
        ' enabling it.
        If ObjApp.Config.KsefSend = CApp.YesNo.Yes Then
            Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)
            Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Wystaw w Ksef!", "KSEFUJ", "KSEFUJ", CApp.GetResIcon("Ksieguj16"))
        End If
    End Sub
#End Region

#Region "Menu"
    ''' <summary>
    ''' Recomputes the enabled and visible state of menu items every time the context menu opens,
    ''' based on the current filter, the focused row and the current user's settings. Most
    ''' row-dependent items require CurrentRowIndex &gt;= 0, meaning a grid row is focused.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        ' Filtr is taken as the rent-document filter and can be Nothing. Every use below tests it
        ' with AndAlso first, so StatusDokumentu and Typ are read only when a filter exists.
        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Filtr
        ' Delete is allowed only when the filter is limited to Bufor status and a row is focused.
        ' The inner And evaluates all three parts, but only after AndAlso has ruled out a Nothing
        ' filter.
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Delete, Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))

        ' Row-dependent items depend on the focused document's type. With no focused row they are
        ' all disabled or hidden in the Else branch.
        If DtGrid.CurrentRowIndex >= 0 Then
            Dim lObjDokumentCzynszowy As CDokumentCzynszowy = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
            If Not IsNothing(lObjDokumentCzynszowy) Then
                ' Sending to Ksef needs both the global switch and a document type marked Ksef =
                ' Yes. A row whose type is not marked keeps the item disabled even when sending is
                ' switched on.
                Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSEFUJ", ObjApp.Config.KsefSend = CApp.YesNo.Yes AndAlso lObjDokumentCzynszowy.TypDokumentu.Ksef = CApp.YesNo.Yes)
                ' The plus/minus correction accepts only Naliczenie and Rachunek sources; the
                ' KOREKTAPLUSMINUS branch repeats the same test before acting.
                Me.PVSetEnabledToolStripItem(Me.BaseToolStripNew, "KOREKTAPLUSMINUS", lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie Or lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek)
                Me.PVSetVisibleToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTDUPLIKAT", lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat Or lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek)
            End If
        Else
            Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSEFUJ", False)
            Me.PVSetEnabledToolStripItem(Me.BaseToolStripNew, "KOREKTAPLUSMINUS", False)
            Me.PVSetVisibleToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTDUPLIKAT", False)
        End If

        'Raporty
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTSKLADNIKI", DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTSKIND", DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTSKLBUD", DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTPOWIADOMIENIA", DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTPOWIADOMIENIABV", DtGrid.CurrentRowIndex >= 0)

        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENT", DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTDOKUMENTY", DtGrid.CurrentRowIndex >= 0)
        ' Batch invoice/bill printing needs a focused row and a filter restricted (Typ.Is) to a
        ' document type whose kind is FakturaVat or Rachunek. PRINTFAKTURY_RACHUNKI takes its
        ' report class from that filter type and produces nothing for other kinds.
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTFAKTURY_RACHUNKI", (DtGrid.CurrentRowIndex >= 0) And (Not IsNothing(lObjFiltr) AndAlso lObjFiltr.Typ.Is AndAlso (lObjFiltr.Typ.Typ.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat Or lObjFiltr.Typ.Typ.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek)))

        ' Only visibility is switched here, and it depends solely on the year of
        ' ObjApp.DataSystemowa. In any other year the item is hidden whatever the filter or row.
        Me.PVSetVisibleToolStripItem(Me.BaseToolStripPrint, "PRINTTARCZAENERGETYCZNA", Year(ObjApp.DataSystemowa) = 2022 Or Year(ObjApp.DataSystemowa) = 2023)

        'Operacje
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSIEGUJ", Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
        ' Sending a single document needs a focused row, a non-empty SMTP sender address for the
        ' current user and the e-mail sending role in any form. Posting, set just above, follows
        ' the same Bufor-filter-plus-focused-row rule as Delete.
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "SENDDOKUMENT", (DtGrid.CurrentRowIndex >= 0 And ObjApp.CurrentUser.SmtpUserEmail <> "") And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))
        ' Building shipments needs at least one row in the view rather than a focused row, plus
        ' the same SMTP address and role checks.
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "SENDALL", (BaseDataView.Count > 0 And ObjApp.CurrentUser.SmtpUserEmail <> "") And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))

    End Sub
#End Region

#Region "Skróty klawiszowe"
    ''' <summary>
    ''' Sets the form's editability from the filter: with no filter, both the form and the grid are
    ''' locked against editing. The filter is read before the base call, so the Delete state below
    ''' uses the filter as it was on entry.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Filtr
        MyBase.PVKlawisze()

        If Not IsNothing(lObjFiltr) Then
            Me.IsEditable = True
        Else
            Me.IsEditable = False
            Me.DtGrid.IsEditable = False
        End If

        'Kasowanie
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Delete, Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
    End Sub
#End Region

#Region "Zdarzenia formatki"
    ''' <summary>
    ''' Handles events raised by the base grid form and by the correction form's handler. After a
    ''' refill the title shows the row count, so a view with 125 rows gives "Dokumenty czynszowe
    ''' (125)". After an add or update, focus moves to the row whose Id matches the saved document,
    ''' so the grid must be refilled before these events are raised.
    ''' </summary>
    Private Sub frmDokumentyCzynszowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As torlerel.CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                'Zapamiętaj liczbę rekordów w filtrze
                Me.Text = "Dokumenty czynszowe" & " (" & Me.BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                ' FiltrChange only casts the item; no state is kept from it.
                Dim lObjFiltr As CFiltrDokumentyCzynszowe = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjDokumentCzynszowy As CDokumentCzynszowy = e.Item
                Me.SetFocusRow(Me.FindRowInDataView("Id", lObjDokumentCzynszowy.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub
#End Region

#Region "Form do podglądu lub edycji danych"
    ''' <summary>
    ''' Chooses the edit form by document kind. Only FakturaVatKorekta documents open in
    ''' frmDokumentCzynszowyKorekta; every other kind, and a call with Nothing as the plus/minus
    ''' correction makes, opens frmDokumentCzynszowy. The CType expects DbItem to be a
    ''' CDokumentCzynszowy.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        If Not IsNothing(DbItem) Then
            Select Case CType(DbItem, CDokumentCzynszowy).TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                    Return New frmDokumentCzynszowyKorekta
                Case Else
                    Return New frmDokumentCzynszowy
            End Select
        Else
            Return New frmDokumentCzynszowy
        End If
    End Function
#End Region

#Region "Form do filtra"
    ''' <summary>
    ''' Filter form offered by the base grid for this list.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDokumentyCzynszowe
    End Function
#End Region

#Region "Opis elementu"
    ''' <summary>
    ''' Builds the document for a row tag by filling a new CDokumentCzynszowy from the Id the tag
    ''' carries.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDokumentCzynszowy As New CDokumentCzynszowy
        lObjDokumentCzynszowy.Fill(lObjTag.Id)
        Return lObjDokumentCzynszowy
    End Function
#End Region

#Region "Pobieranie zaznaczonych dokumentów"
    ''' <summary>
    ''' Turns the grid's selected rows into documents loaded through lDb, in selection order. It
    ''' stops at the first problem: a row without a positive Id, or a document whose Fill fails,
    ''' returns a failed CRet naming the row or Id. In that case lDokumenty holds only the documents
    ''' loaded before it. An empty selection returns an empty list with success, so callers must
    ''' check the count themselves, as KSEFUJ does.
    ''' </summary>
    Private Function GetSelectedItems(ByVal lDb As CDb, ByRef lDokumenty As List(Of CDokumentCzynszowy)) As CRet
        ' The list is always replaced, so whatever the caller passed in is discarded.
        lDokumenty = New List(Of CDokumentCzynszowy)
        Dim lArray As ArrayList = DtGrid.PVGetSelectedRows
        Dim lObjDokumentCzynszowy As CDokumentCzynszowy
        Dim lLngId As Integer = 0

        For Each lIntRow As Integer In lArray
            lLngId = Me.GetIdAtRow(lIntRow)
            ' An Id of 0 or less means the row has no document behind it; the whole call fails
            ' instead of skipping that row.
            If lLngId > 0 Then
                lObjDokumentCzynszowy = New CDokumentCzynszowy(lDb)
                Dim rRet As CRet = lObjDokumentCzynszowy.Fill(lLngId)
                If rRet.BResult Then
                    lDokumenty.Add(lObjDokumentCzynszowy)
                Else
                    Return New CRet(False, "Nie można otworzyć dokumentu. Id = " & lLngId)
                End If
            Else
                Return New CRet(False, "Brak Id w wierszu " & lIntRow)
            End If
        Next
        Return New CRet
    End Function
#End Region

#Region "Obsługa kliknięć przycisków menu"
    ''' <summary>
    ''' Dispatches menu actions by tag. A tag whose first three characters are "NEW" creates a
    ''' document of the type whose Id follows. Every other tag is matched in full in the inner
    ''' Select, and unknown tags go to the base class. Any future tag that begins with NEW would be
    ''' caught by the first branch.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lIntId As Integer
        Select Case Strings.Left(lStrButtonTag, 3)
            Case "NEW"
                ' Mid from position 4 takes the Id part, so "NEW7" gives "7". A non-numeric tail,
                ' or a type that loads with Id 0, does nothing and shows no message. Missing
                ' AllowAdd permission shows the permission message instead.
                If IsNumeric(Mid(lStrButtonTag, 4)) Then
                    Dim lObjTypDokumentuCzynszowego As New CTypDokumentuCzynszowego(CLng(Mid(lStrButtonTag, 4)))
                    If lObjTypDokumentuCzynszowego.Id > 0 Then
                        'Sprawdzanie uprawnień
                        If Me.PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
                            'Nowa KOREKTA faktury
                            If lObjTypDokumentuCzynszowego.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta Then
                                'Wybór dokumentu źródłowego
                                Dim lObjSqlCommandSrc As New CSqlCommand
                                ' A correction needs a source document. The picker lists documents
                                ' whose type kind is FakturaVat or a second kind value written
                                ' directly in the condition, ordered by date and then Id. The list
                                ' spans the register years from the first to the last period and
                                ' starts at the active period's year.
                                lObjSqlCommandSrc.Command = "SELECT DC.Id, DC.DataDokumentu, DC.DataZdarzenia, DC.NrDokumentu, PS.Nazwa AS NazwaPlatnika, PS.Ulica AS UlicaPlatnika, PS.Poczta AS PocztaPlatnika"
                                lObjSqlCommandSrc.From = "FROM tbDokumentyCzynszowe DC INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id INNER JOIN tbPozycjeSlownikow PS ON PS.Id = DC.IdPlatnika"
                                lObjSqlCommandSrc.WhereItems.Add("(TDC.IdTypu=" & CInt(CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat) & " OR TDC.IdTypu=3)")
                                lObjSqlCommandSrc.OrderBy = "ORDER BY DC.DataDokumentu, DC.Id"
                                ' The picker can switch register years. RokEwidencji, read after
                                ' the dialog closes, tells which year's period the chosen Id
                                ' belongs to, and that period is passed to GetAnyObject.
                                Dim lObjUniList As New CUniList(ObjApp.Ewidencja.Symbol, ObjApp.Ewidencja.AktOkres.Rok, CType(ObjApp.Ewidencja.Okresy.FirstItem, COkresEwidencji).Rok, CType(ObjApp.Ewidencja.Okresy.LastItem, COkresEwidencji).Rok, lObjSqlCommandSrc)
                                lObjUniList.AddColumn("Data dok.", "DataDokumentu", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                                lObjUniList.AddColumn("Data zd.", "DataZdarzenia", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                                lObjUniList.AddColumn("Nr dokumentu", "NrDokumentu", 120, HorizontalAlignment.Left, "")
                                lObjUniList.AddColumn("Płatnik", "NazwaPlatnika", 200, HorizontalAlignment.Left, "")

                                Dim lFrmUniList As New frmUniList
                                lFrmUniList.PVSetItem(lObjUniList)
                                Dim lObjDR As DataRow = Nothing
                                If lFrmUniList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                    lObjDR = CType(lFrmUniList.Item, CUniList).RetDataRow
                                    ' A row is used only when both Id and DataDokumentu are
                                    ' present. A cancelled dialog or an incomplete row ends this
                                    ' branch without a message.
                                    If Not IsNothing(lObjDR) AndAlso (Not IsDBNull(lObjDR("Id")) And Not IsDBNull(lObjDR("DataDokumentu"))) Then
                                        Dim lObjGlobalChanges As New CGlobalChanges
                                        Dim lObjDokumentSrc As New CDokumentCzynszowy
                                        ' Loads the source through CGlobalChanges in the period of
                                        ' the year chosen in the picker, so a source from another
                                        ' register year can still be corrected.
                                        Dim lRet As CRet = lObjGlobalChanges.GetAnyObject(lObjDR("Id"), ObjApp.Ewidencja, ObjApp.Ewidencja.Okresy.ItemByRok(lObjUniList.RokEwidencji), lObjDokumentSrc)
                                        If lRet.BResult Then
                                            ' The source must be a FakturaVat or an earlier
                                            ' FakturaVatKorekta, and its type's VatOd must equal
                                            ' that of the new correction type. A source whose type
                                            ' has a different VatOd gets the "same type only"
                                            ' message, and no correction is created.
                                            If (lObjDokumentSrc.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat Or lObjDokumentSrc.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta) And lObjDokumentSrc.TypDokumentu.VatOd = lObjTypDokumentuCzynszowego.VatOd Then
                                                Dim lObjDokumentKorekta As New CDokumentCzynszowy
                                                lObjDokumentKorekta.TypDokumentu = lObjTypDokumentuCzynszowego
                                                ' The correction is filled from the source and
                                                ' opened modeless through the WithEvents field, so
                                                ' its save events reach
                                                ' fDokumentCzynszowyKorekta_PVFormEvent and refresh
                                                ' this grid.
                                                lRet = lObjDokumentKorekta.CreateKorektaFromSrcDokument(lObjDokumentSrc)
                                                If lRet.BResult Then
                                                    fDokumentCzynszowyKorekta = New frmDokumentCzynszowyKorekta
                                                    fDokumentCzynszowyKorekta.Item = lObjDokumentKorekta
                                                    fDokumentCzynszowyKorekta.Show()
                                                    fDokumentCzynszowyKorekta.PVSetFocus("")
                                                Else
                                                    MsgBox("Wystąpił problem podczas tworzenia dokumentu korekty. " & lRet.GetMsg(0))
                                                End If
                                            Else
                                                MsgBox("Fakturę korygującą można wystawić tylko do faktury vat tego samego typu.")
                                            End If
                                        Else
                                            MsgBox("Nie mozna pobrać dokumentu źródłowego!")
                                        End If
                                    End If
                                End If
                                ' The picker is closed and disposed on every path of this branch,
                                ' including cancel and every error message.
                                lFrmUniList.Close()
                                lFrmUniList.Dispose()
                            Else
                                ' Ordinary creation: the new document gets its type and a due date
                                ' of the system date plus the type's DniTerminuPlatnosci days. A
                                ' setting of 14 makes the document due two weeks after the system
                                ' date. The form is chosen by PVGetFormDbItem and held in
                                ' FrmDbItem.
                                Dim lObjDokument As New CDokumentCzynszowy
                                lObjDokument.TypDokumentu = lObjTypDokumentuCzynszowego
                                'Termin płatności
                                lObjDokument.TerminPlatnosci = DateAdd(DateInterval.Day, lObjTypDokumentuCzynszowego.DniTerminuPlatnosci, ObjApp.DataSystemowa)
                                Me.FrmDbItem = Me.PVGetFormDbItem(lObjDokument)
                                If Not IsNothing(lObjDokument) Then
                                    Me.FrmDbItem.Item = lObjDokument
                                    Me.FrmDbItem.Show()
                                    Me.FrmDbItem.PVSetFocus("DEFAULT")
                                End If
                            End If
                        Else
                            'Show info about lack of authority
                            MsgBox("Brak wystarczających uprawnień.")
                        End If

                    End If
                End If
            Case Else
                Select Case lStrButtonTag
                    ' Ksef submission runs a fixed sequence, and each step exits on failure:
                    ' configuration check, loading the selection, hourly quota, count limits, date
                    ' checks, building and validating the FA3 XML, preview, final confirmation,
                    ' creating a CZadanieKsef task and starting the write process. No task is
                    ' created until the user accepts both the preview and the last message box.
                    Case "KSEFUJ"
                        Dim lRet As CRet = CKsefTools.IsValidKsefConfig(ObjApp, CKsefTools.EValidateConfigContext.KsefWrite)
                        If Not lRet.BResult Then
                            lRet.MessageBox("Sprawdzenie konfiguracji", MsgBoxStyle.Information)
                            Exit Sub
                        End If

                        Dim lObjDokumenty As New System.Collections.Generic.List(Of CDokumentCzynszowy)
                        lRet = GetSelectedItems(ObjApp.Db, lObjDokumenty)
                        If Not lRet.BResult Then
                            lRet.MessageBox("Pobieranie dokumentów", MsgBoxStyle.Information)
                            Exit Sub
                        End If

                        'Ksef - dopuszczalny limit przesyłanych dokumentów
                        Dim lIntDokDoKsef As Integer = Nothing
                        ' lIntDokDoKsef starts at 0 (Nothing for an Integer) and receives how many
                        ' documents may still be sent; the third argument is the hourly limit
                        ' quoted in the message. The quota is enforced only when this call
                        ' succeeds. With 5 slots left and 8 documents selected, the user is told
                        ' only 5 can be sent now, and nothing is sent.
                        lRet = CKsefTools.MaxIloscDokumentowDoKsef(ObjApp.Db, lIntDokDoKsef, 180) 'lIntDokDopuszczalnychDoWyslania 180
                        If lRet.BResult Then
                            If lIntDokDoKsef < lObjDokumenty.Count Then
                                MsgBox("Z uwagi na limity przesyłania dokumentów do Ksef (180 na godz.) w tej chwili możesz przesłać " & lIntDokDoKsef & " dokumentów.", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                                Exit Sub
                            End If
                        End If


                        ' An empty selection is rejected here with its own message. More than 20
                        ' documents is refused, so one submission carries between 1 and 20
                        ' documents.
                        Select Case lObjDokumenty.Count
                            Case Is = 0
                                'Nie zaznaczono dokumentu
                                MsgBox("Nie zaznaczono dokumentu", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                                Exit Sub

                            Case Is > 20
                                'Zaznaczono więcej niż 20 dokumentów.
                                MsgBox("Zaznaczono więcej niż 20 dokumentów.", MsgBoxStyle.Information, "Przesyłanie do Ksef")
                                Exit Sub

                        End Select

                        'Sprawdzenie dat
                        Dim lBlnBackDateChange As Boolean = False
                        ' Dates are compared by day against the clock's current date, not
                        ' ObjApp.DataSystemowa. A single future-dated document stops the whole
                        ' batch at once. Back-dated documents only set a flag, so the user sees
                        ' one warning for the batch.
                        For Each lObjDokumentCz As CDokumentCzynszowy In lObjDokumenty
                            'Z datą wsteczną
                            If lObjDokumentCz.DataDokumentu.Date < Now.Date Then
                                lBlnBackDateChange = True
                            End If
                            'Z datą przyszłą
                            If lObjDokumentCz.DataDokumentu.Date > Now.Date Then
                                MsgBox("Wśród zaznaczonych dokumentów znajduje się dokument z przyszłą datą wystawienia! ", MsgBoxStyle.Exclamation, "Ksef")
                                Exit Sub
                            End If
                        Next

                        If lBlnBackDateChange = True Then
                            ' The warning's default is the third button (Cancel). Only an explicit
                            ' Yes continues; No and Cancel both abort the submission.
                            If MsgBox("Wśród zaznaczonych dokumentów znajduje się dokument z wcześniejszą datą niż dzisiejsza! Taki dokument, mimo innej daty wystawienia, będzie uważany za wystawiony dzisiaj. Czy na pewno chcesz przesłać zaznaczone dokumenty?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3, "Ksef") <> MsgBoxResult.Yes Then
                                Exit Sub
                            End If
                        End If


                        'Sprawdzenie kompletności i struktury xml fa3
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ' The FA3 XML and HTML are created, validated and saved for all selected
                        ' documents before any preview. The wait cursor covers only this step.
                        lRet = CKsefFa3Tools.CreateFa3XmlHtmlAndValidateAndSave(ObjApp, lObjDokumenty)
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        If Not lRet.BResult Then
                            lRet.MessageBox("Tworzenie i sprawdzanie struktury FA3", MsgBoxStyle.Information)
                            Exit Sub
                        End If

                        Dim lFrmFa3PreviewKsefuj As New FrmFa3PreviewKsefuj
                        lFrmFa3PreviewKsefuj.PVSetItem(lObjDokumenty)
                        ' The preview form is disposed as soon as ShowDialog returns; only its
                        ' result is kept.
                        Dim lFrmFa3PreviewKsefujRet As DialogResult = lFrmFa3PreviewKsefuj.ShowDialog(Me)
                        lFrmFa3PreviewKsefuj.Dispose()
                        If lFrmFa3PreviewKsefujRet = Windows.Forms.DialogResult.OK Then
                            ' The final confirmation states the count, so three documents give
                            ' "Wystawić w Ksef 3 dokumentów?". Answering No leaves the validated
                            ' data unsent and no task created.
                            If MsgBox("Po przesłaniu dokumentów do Ksef nie będzie możliwości ich zmiany! Wystawić w Ksef " & lObjDokumenty.Count & " dokumentów? ", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Ksef") = MsgBoxResult.No Then Exit Sub
                            Dim lObjZadanieKsef As CZadanieKsef = Nothing
                            lRet = CZadanieKsef.CreateZadanieWriteDokCz(ObjApp, lObjDokumenty, lObjZadanieKsef)
                            If Not lRet.BResult Then
                                lRet.MessageBox("Tworzenie zadania Ksef", MsgBoxStyle.Information)
                                Exit Sub
                            End If

                            ' A communication failure is reported, but the refresh still runs.
                            ' Either way the grid is refilled and focused on the first selected
                            ' document.
                            lRet = CKsefTools.StartKsefProcesWrite(lObjZadanieKsef, Me)
                            If Not lRet.BResult Then lRet.MessageBox("Komunikacja z Ksef", MsgBoxStyle.Information)

                            Me.FillDataGrid()
                            Me.SetFocusRow(Me.FindRowInDataView("Id", lObjDokumenty(0).Id))
                        End If


                    ' OPEN works on the focused row. PVGetFormDbItem picks the correction form for
                    ' FakturaVatKorekta documents and the standard form for all others.
                    Case "OPEN"
                        Dim lObjDokumentCzynszowy As CDokumentCzynszowy = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                        Me.FrmDbItem = Me.PVGetFormDbItem(lObjDokumentCzynszowy)
                        If Not IsNothing(lObjDokumentCzynszowy) Then
                            Me.FrmDbItem.Item = lObjDokumentCzynszowy
                            Me.FrmDbItem.Show()
                            Me.FrmDbItem.PVSetFocus("DEFAULT")
                        End If
                    ' Posting runs over the selected rows in selection order. Each document with
                    ' Ksiegi = No gets its own transaction around Zaksieguj, so documents posted
                    ' before a failure stay posted. The failing one is rolled back, reported with
                    ' its number and message, and ends the loop. Rows already posted are skipped
                    ' silently.
                    Case "KSIEGUJ"
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        Dim lArray As ArrayList = Me.DtGrid.PVGetSelectedRows
                        Dim lObjDokumentCzynszowy As CDokumentCzynszowy
                        Dim lObjProgress As New frmProgress
                        lObjProgress.ItemProgress = New CProgress(0, "Księgowanie ...", "Postęp")
                        lObjProgress.AllowCancel = False
                        lObjProgress.Show()
                        Dim lIntProc As Integer = 0

                        For Each lIntId In lArray
                            lIntProc = lIntProc + 1
                            ' Progress is the share of rows visited: the third of four rows gives
                            ' CInt(3 / 4 * 100) = 75, labelled "(3 z 4)".
                            lObjProgress.ItemProgress = New CProgress(CInt((lIntProc / lArray.Count) * 100), "Księgowanie ... (" & lIntProc & " z " & lArray.Count & ")", "Postęp")
                            lObjDokumentCzynszowy = Nothing
                            lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntId)
                            If Not IsNothing(lObjDokumentCzynszowy) Then
                                If lObjDokumentCzynszowy.Ksiegi = CApp.YesNo.No Then
                                    Dim lRet As CRet
                                    lObjDokumentCzynszowy.BeginTrans()
                                    lRet = lObjDokumentCzynszowy.Zaksieguj(ObjApp)
                                    If lRet.BResult Then
                                        lObjDokumentCzynszowy.CommitTrans()
                                    Else
                                        lObjDokumentCzynszowy.RollbackTrans()
                                        Dim lMsg As String = "Wystąpił problem podczas księgowania dokumentu: " & lObjDokumentCzynszowy.NrDokumentu & vbCrLf
                                        lMsg = lMsg & "Opis problemu: " & lRet.GetMsg(0)
                                        MsgBox(lMsg, MsgBoxStyle.Critical, "Księgowanie dokumentów czynszowych")
                                        Exit For
                                    End If
                                End If
                            End If
                            If lObjProgress.CancelPresed Then Exit For
                        Next
                        If Not IsNothing(lObjProgress) Then lObjProgress.Close()
                        lObjProgress = Nothing
                        ' The grid is refilled after the loop however it ended, so the K/B column
                        ' matches what was committed.
                        Me.FillDataGrid()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Case "GENERUJPK"
                        ' Opens a collective accounting document built from the current filter;
                        ' see GenerujPk.
                        Me.GenerujPk()
                    Case "DELETEKSIEGI"
                        ' Deleting a posted document takes three steps: clear the posting flag
                        ' with AdminUpdateStatusKsiegi, re-read the row, then delete inside a
                        ' transaction. The flag change happens outside that transaction, so when
                        ' Delete fails the code rolls back and then sets the flag back to Yes
                        ' itself. The warning defaults to No.
                        If MsgBox("Usuwanie dokumentów czynszowych przeniesionych do księgowości jest wskazane tylko w szczególnych przypadkach i może powodować nieprawidłowe działanie programu. Czy chcesz podjąć próbę usunięcia zaksięgowanego dokumentu?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie zaksięgowanego dokumentu") = MsgBoxResult.Yes Then
                            Dim lObjDokumentCzynszowy As CDokumentCzynszowy = Nothing
                            lIntId = DtGrid.CurrentRowIndex
                            lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntId)
                            If Not IsNothing(lObjDokumentCzynszowy) Then
                                If lObjDokumentCzynszowy.Ksiegi = CApp.YesNo.Yes Then
                                    Dim lRet As CRet
                                    lRet = lObjDokumentCzynszowy.AdminUpdateStatusKsiegi(CApp.YesNo.No)
                                    If lRet.BResult Then
                                        lObjDokumentCzynszowy = Nothing
                                        ' The document is loaded again after the flag change, so
                                        ' Delete acts on the row as it is now stored, with Ksiegi
                                        ' = No.
                                        lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntId)
                                        If Not IsNothing(lObjDokumentCzynszowy) Then
                                            lObjDokumentCzynszowy.BeginTrans()
                                            lRet = lObjDokumentCzynszowy.Delete
                                            If lRet.BResult Then
                                                lObjDokumentCzynszowy.CommitTrans()
                                            Else
                                                lObjDokumentCzynszowy.RollbackTrans()
                                                lRet = lObjDokumentCzynszowy.AdminUpdateStatusKsiegi(CApp.YesNo.Yes)
                                                MsgBox("Usunięcie dokumentu nie jest możliwe. Z dokumentem powiązany jest inny dokument księgowy lub pozaksięgowy.", MsgBoxStyle.Critical, "Usuwanie zaksięgowanego dokumentu!")
                                            End If
                                        End If
                                    End If
                                End If
                                ' The refill runs whenever a document was found for the row, even
                                ' if it was not posted or the delete failed.
                                Me.FillDataGrid()
                            End If
                        End If

                        'KOREKTA PLUS MINUS
                    Case "KOREKTAPLUSMINUS"
                        ' The plus/minus correction starts from the focused document. The dialog
                        ' is seeded with that document's DataOd–DataDo period and the Minus sign,
                        ' and the user may change both.
                        Dim lObjDokumentCzynszowy As CDokumentCzynszowy = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                        If Not IsNothing(lObjDokumentCzynszowy) Then
                            'Only Naliczenie or Rachunek
                            If lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Naliczenie Or lObjDokumentCzynszowy.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek Then
                                Dim lObjKorektaPlusMinusDokCz As New CKorektaPlusMinusDokCz(lObjDokumentCzynszowy.DataOd, lObjDokumentCzynszowy.DataDo, CKorektaPlusMinusDokCz.EZnak.Minus)
                                Dim lFrmKorektaPlusMinusDokCz As New frmKorektaPlusMinusDokCz
                                lFrmKorektaPlusMinusDokCz.Item = lObjKorektaPlusMinusDokCz
                                If lFrmKorektaPlusMinusDokCz.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                    Dim lObjDokument As New CDokumentCzynszowy
                                    ' The type is reloaded by Id rather than shared with the
                                    ' source. Lokal, payer, owner and recipient are taken from the
                                    ' source, and both dates are the system date. The payment
                                    ' method comes from the type, and the due date is the system
                                    ' date plus the type's payment days.
                                    lObjDokument.TypDokumentu = New CTypDokumentuCzynszowego(lObjDokumentCzynszowy.TypDokumentu.Id)
                                    lObjDokument.Lokal = lObjDokumentCzynszowy.Lokal
                                    lObjDokument.Platnik = lObjDokumentCzynszowy.Platnik
                                    lObjDokument.Wlasciciel = lObjDokumentCzynszowy.Wlasciciel
                                    lObjDokument.Odbiorca = lObjDokumentCzynszowy.Odbiorca
                                    lObjDokument.DataDokumentu = ObjApp.DataSystemowa
                                    lObjDokument.DataZdarzenia = ObjApp.DataSystemowa
                                    lObjDokument.SposobZaplaty = New CSposobZaplaty(lObjDokument.TypDokumentu.SposobZaplaty.Id)
                                    lObjDokument.TerminPlatnosci = DateAdd(DateInterval.Day, lObjDokument.TypDokumentu.DniTerminuPlatnosci, ObjApp.DataSystemowa)
                                    lObjDokument.DataOd = lObjKorektaPlusMinusDokCz.DataKorektyOd
                                    lObjDokument.DataDo = lObjKorektaPlusMinusDokCz.DataKorektyDo

                                    ' Tresc follows the chosen sign: Plus gives a plain charge
                                    ' text, and Minus names the corrected document, "Korekta
                                    ' dokumentu " followed by the source's NrDokumentu.
                                    Select Case lObjKorektaPlusMinusDokCz.Znak
                                        Case CKorektaPlusMinusDokCz.EZnak.Plus
                                            lObjDokument.Tresc = "Naliczenie opłat"
                                        Case CKorektaPlusMinusDokCz.EZnak.Minus
                                            lObjDokument.Tresc = "Korekta dokumentu " & lObjDokumentCzynszowy.NrDokumentu
                                    End Select

                                    ' AddPozycjeKorektaPlusMinus builds the lines from the source
                                    ' and the dialog settings. The document is not saved here; it
                                    ' goes to frmDokumentCzynszowy (PVGetFormDbItem with Nothing)
                                    ' for the user to finish.
                                    lObjDokument.AddPozycjeKorektaPlusMinus(lObjDokumentCzynszowy, lObjKorektaPlusMinusDokCz)
                                    Me.FrmDbItem = Me.PVGetFormDbItem(Nothing)
                                    Me.FrmDbItem.Item = lObjDokument
                                    Me.FrmDbItem.Show()
                                    Me.FrmDbItem.PVSetFocus("DEFAULT")
                                End If
                            End If
                        End If
                    ' Single-document printing picks the report class by kind. Rachunek and
                    ' FakturaVat have their own reports, with Duplikat set for the duplicate tag.
                    ' FakturaVatKorekta gets a correction report built from the document alone,
                    ' and every other kind gets the notification report. For those other kinds the
                    ' duplicate tag prints the normal report, and the menu hides the duplicate
                    ' entry for them.
                    Case "PRINTDOKUMENT", "PRINTDOKUMENTDUPLIKAT"
                        Dim lObjDokumetCz As CDokumentCzynszowy
                        Dim lObjReport As CBaseReport
                        Dim lFrmReport As frmBaseReport

                        lObjDokumetCz = Me.GetDbItemAtRow(Me.DtGrid.CurrentRowIndex)
                        If Not IsNothing(lObjDokumetCz) Then
                            Select Case lObjDokumetCz.TypDokumentu.Typ
                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek
                                    lObjReport = New CReportDokCzRach(Me.Filtr, ObjApp.Config, lObjDokumetCz)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then CType(lObjReport, CReportDokCzRach).Duplikat = True
                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat
                                    lObjReport = New CReportDokCzFv(Me.Filtr, ObjApp.Config, lObjDokumetCz)
                                    If lStrButtonTag = "PRINTDOKUMENTDUPLIKAT" Then CType(lObjReport, CReportDokCzFv).Duplikat = True
                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                                    lObjReport = New CReportDokCzFvKor(lObjDokumetCz)
                                Case Else
                                    lObjReport = New CReportDokCzPow(Me.Filtr, ObjApp.Config, lObjDokumetCz)
                            End Select

                            lFrmReport = New frmBaseReport
                            lFrmReport.Show()
                            lFrmReport.SetReport(lObjReport)
                        End If
                    Case "PRINTTARCZAENERGETYCZNA"
                        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Me.Filtr
                        If lObjFiltr.OkresKsiegowy.OkresOd.RokMiesiac <> lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac Then
                            MsgBox("Wybierz konkretny okres księgowy.")
                        End If

                        ' The options form is modeless. Its OK is handled in
                        ' fPrintTarczaEnergetyczna_PVFormEvent, which uses the grid filter as it
                        ' stands when OK is pressed.
                        fPrintTarczaEnergetyczna = New FrmPrintTarczaEnergetyczna
                        fPrintTarczaEnergetyczna.Item = ObjPrintTarczaEnergetyczna
                        fPrintTarczaEnergetyczna.Show()
                        fPrintTarczaEnergetyczna.Focus()

                    Case "PRINTPOWIADOMIENIA"
                        Dim lObjReport As CBaseReport
                        Dim lFrmReport As frmBaseReport

                        ' Same notification report class as single-document printing, here given
                        ' the grid filter and Nothing in place of a document.
                        lObjReport = New CReportDokCzPow(Me.Filtr, ObjApp.Config, Nothing)

                        lFrmReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)

                    Case "PRINT_DOK_CZ_POW_DOK_ZB"
                        ' Collective notifications: a modal dialog fills CPrintDokCzPowZb. Only OK
                        ' builds the report from the grid filter and those options, and the dialog
                        ' is disposed in both outcomes.
                        Dim lFrmPrintDokCzPowZb As New frmPrintDokCzPowZb
                        Dim lObjPrintDokCzPowZb As New CPrintDokCzPowZb(ObjApp.Config)
                        lFrmPrintDokCzPowZb.PVSetItem(lObjPrintDokCzPowZb)
                        If lFrmPrintDokCzPowZb.ShowDialog(Me) = DialogResult.OK Then
                            lFrmPrintDokCzPowZb.Close()

                            Dim lObjReport As CBaseReport = Nothing
                            lObjReport = New CReportDokCzPowZb(Me.Filtr, lObjPrintDokCzPowZb, Nothing)

                            Dim lFrmReport As frmBaseReport = Nothing
                            lFrmReport = New frmBaseReport
                            lFrmReport.Show()
                            lFrmReport.SetReport(lObjReport)
                        End If
                        lFrmPrintDokCzPowZb.Dispose()

                    ' Batch invoices or bills depend on the kind of the filter's document type.
                    ' The menu is enabled only for FakturaVat or Rachunek, and any other kind
                    ' reaches neither Case, so no report is produced.
                    Case "PRINTFAKTURY_RACHUNKI"
                        'Odczyt filtra
                        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Me.Filtr
                        'Ew. ograniczenie do typu dokumentu
                        Select Case lObjFiltr.Typ.Typ.Typ
                            'FAKTURY
                            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat
                                Dim lObjReport As CBaseReport = New CReportDokCzFv(CType(Me.Filtr, CFiltrDokumentyCzynszowe), ObjApp.Config, Nothing)
                                Dim lFrmReport As frmBaseReport = New frmBaseReport
                                lFrmReport.Show()
                                lFrmReport.SetReport(lObjReport)

                            'RACHUNKI
                            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek
                                Dim lObjReport As CBaseReport = New CReportDokCzRach(CType(Me.Filtr, CFiltrDokumentyCzynszowe), ObjApp.Config, Nothing)
                                Dim lFrmReport As frmBaseReport = New frmBaseReport
                                lFrmReport.Show()
                                lFrmReport.SetReport(lObjReport)
                        End Select

                    ' The list of documents, the monthly VAT summary and the components summary
                    ' below share one pattern. Each is a report built from the grid filter alone,
                    ' given an empty SelectionFormula and shown in a new frmBaseReport.
                    Case "PRINTDOKUMENTY"
                        Dim lObjReport As CBaseReport
                        Dim lFrmReport As frmBaseReport

                        lObjReport = New CReportDokCz(Me.Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)

                    Case "PRINTZESTAWIENIEVAT"
                        Dim lObjReport As CBaseReport
                        Dim lFrmReport As frmBaseReport

                        lObjReport = New CReportDokCzVat(Me.Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    Case "PRINTSKLADNIKI"
                        Dim lObjReport As CBaseReport
                        Dim lFrmReport As frmBaseReport

                        lObjReport = New CReportDokCzSkl(Me.Filtr)
                        lObjReport.SelectionFormula = ""
                        lFrmReport = New frmBaseReport
                        lFrmReport.Show()
                        lFrmReport.SetReport(lObjReport)
                    ' Components per lokal and per building both open frmFiltrDokumentyCzSkl with
                    ' a fresh CFiltrDokumentyCzSkl. Which report follows depends only on which
                    ' field holds the form, so each tag must keep its own field.
                    Case "PRINTSKIND"
                        fFiltrDokumentyCzSkl = New frmFiltrDokumentyCzSkl
                        fFiltrDokumentyCzSkl.Item = New CFiltrDokumentyCzSkl
                        fFiltrDokumentyCzSkl.Show()
                        fFiltrDokumentyCzSkl.PVSetFocus("DEFAULT")

                    Case "PRINTSKLBUD"
                        fFiltrDokumentyCzSklBud = New frmFiltrDokumentyCzSkl
                        fFiltrDokumentyCzSklBud.Item = New CFiltrDokumentyCzSkl
                        fFiltrDokumentyCzSklBud.Show()
                        fFiltrDokumentyCzSklBud.PVSetFocus("DEFAULT")

                    ' Multi-year reports run entirely in frmCrossReports; this form only holds the
                    ' reference until that form raises an event.
                    Case "PRINTCROSSREPORT"
                        fCrossReports = New frmCrossReports
                        fCrossReports.Item = New CCrossReports
                        fCrossReports.Show()
                        fCrossReports.PVSetFocus("DEFAULT")

                    ' Direct sending mails one document immediately through SendDokument, unlike
                    ' SENDALL, which only creates saved shipments. It checks the user's SMTP
                    ' configuration, asks for confirmation naming the document and payer, and
                    ' requires a non-blank payer e-mail. It picks the report class the same way as
                    ' single-document printing.
                    Case "SENDDOKUMENT"
                        Dim lRet As CRet
                        lRet = ObjApp.CurrentUser.SmtpCfgIsOk
                        If lRet.BResult Then
                            Dim lObjDokument As CDokumentCzynszowy = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                            If Not IsNothing(lObjDokument) Then
                                If MsgBox("Wysłać pocztą e-mail dokument " & lObjDokument.NrDokumentu & " do " & lObjDokument.Platnik.Nazwa & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wysyłanie") = MsgBoxResult.Yes Then
                                    If Trim(lObjDokument.Platnik.Email) <> "" Then
                                        Dim lObjReport As CBaseReport
                                        Select Case lObjDokument.TypDokumentu.Typ
                                            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek
                                                lObjReport = New CReportDokCzRach(Me.Filtr, ObjApp.Config, lObjDokument)
                                            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat
                                                lObjReport = New CReportDokCzFv(Me.Filtr, ObjApp.Config, lObjDokument)
                                            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                                                lObjReport = New CReportDokCzFvKor(lObjDokument)
                                            Case Else
                                                lObjReport = New CReportDokCzPow(Me.Filtr, ObjApp.Config, lObjDokument)
                                        End Select
                                        lRet = SendDokument(lObjDokument, lObjReport)
                                        If lRet.BResult Then
                                            MsgBox("Wysłano do " & lObjDokument.Platnik.Nazwa & " na adres " & lObjDokument.Platnik.Email, MsgBoxStyle.Information, "Wysyłanie dokumentu")
                                        Else
                                            lRet.MessageBox("Wysyłanie dokumentu pocztą e-mail", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        MsgBox(lObjDokument.Platnik.Nazwa & " nie posiada adresu e-mail!", MsgBoxStyle.Information, "Wysyłanie dokumentu")
                                    End If
                                End If
                            End If
                        Else
                            lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                        End If
                    ' Creates saved e-mail shipments in the rent-documents folder instead of
                    ' sending mail. The folder is checked before the SMTP result is used, so a
                    ' missing folder is reported even when the SMTP settings are also wrong. Only
                    ' documents whose payer has EmailSendOplaty = Yes and a non-blank e-mail get a
                    ' shipment; the others are skipped without an entry in the info list.
                    Case "SENDALL"
                        Dim lRetX As New CRet
                        Dim lRet As CRet
                        Dim lObjFolder As CFolderPrzesylekEmail
                        lRet = ObjApp.CurrentUser.SmtpCfgIsOk
                        lObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.DokumentyCzynszowe)
                        lObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.DokumentyCzynszowe)
                        If IsNothing(lObjFolder) Then
                            MsgBox("Brak folderu przesyłek e-mail dla dokumentów czynszowych! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                            Exit Sub
                        End If

                        If lRet.BResult Then
                            If MsgBox("Utworzyć przesyłki e-mail dla zaznaczonych dokumentów ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Przesyłki e-mail") = MsgBoxResult.Yes Then
                                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                Dim lObjZaznaczone As ArrayList = Me.DtGrid.PVGetSelectedRows
                                Dim lObjProgress As New frmProgress
                                lObjProgress.ItemProgress = New CProgress(0, "Tworzenie przesyłek e-mail ...", "Postęp")
                                lObjProgress.AllowCancel = False
                                lObjProgress.Show()
                                Dim lIntProc As Integer = 0
                                Dim lObjReportCrp As CCrpReport = Nothing
                                Dim lObjStream As System.IO.Stream = Nothing
                                Dim lObjPrzesylkaEmail As CPrzesylkaEmail = Nothing
                                Dim lIntNum As Integer = 0
                                Dim lObjDokumentCzynszowy As CDokumentCzynszowy

                                Dim lIntRow As Integer
                                For Each lIntRow In lObjZaznaczone
                                    lIntProc = lIntProc + 1
                                    lObjProgress.ItemProgress = New CProgress(CInt((lIntProc / lObjZaznaczone.Count) * 100), "Tworzenie przesyłek e-mail ... (" & lIntProc & " z " & lObjZaznaczone.Count & ")", "Postęp")
                                    lObjDokumentCzynszowy = Nothing
                                    lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntRow)
                                    If Not IsNothing(lObjDokumentCzynszowy) Then
                                        If lObjDokumentCzynszowy.Platnik.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjDokumentCzynszowy.Platnik.Email) <> "" Then
                                            'Raport
                                            Dim lObjReport As CBaseReport
                                            Select Case lObjDokumentCzynszowy.TypDokumentu.Typ
                                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.Rachunek
                                                    lObjReport = New CReportDokCzRach(Me.Filtr, ObjApp.Config, lObjDokumentCzynszowy)
                                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat
                                                    lObjReport = New CReportDokCzFv(Me.Filtr, ObjApp.Config, lObjDokumentCzynszowy)
                                                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                                                    lObjReport = New CReportDokCzFvKor(lObjDokumentCzynszowy)
                                                Case Else
                                                    lObjReport = New CReportDokCzPow(Me.Filtr, ObjApp.Config, lObjDokumentCzynszowy)
                                            End Select
                                            'Konwersja raportu na pdf
                                            lObjReportCrp = New CCrpReport
                                            lRet = lObjReportCrp.SetReport(lObjReport)
                                            If lRet.BResult Then
                                                lObjStream = Nothing
                                                lRet = lObjReportCrp.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, lObjStream)
                                                If lRet.BResult Then
                                                    'Tworzenie przesyłki
                                                    lObjPrzesylkaEmail = New CPrzesylkaEmail
                                                    lObjPrzesylkaEmail.Folder = lObjFolder
                                                    'Adresat
                                                    lObjPrzesylkaEmail.AddAdresat(lObjDokumentCzynszowy.Platnik, CAdresatPrzesylkiEmail.eTyp.Do)
                                                    'Temat
                                                    lObjPrzesylkaEmail.Temat = lObjDokumentCzynszowy.NrDokumentu & " " & lObjDokumentCzynszowy.Tresc
                                                    'Treść
                                                    lObjPrzesylkaEmail.Tresc = "Dzień dobry. " & vbCrLf & "W załączeniu przesyłam " & lObjDokumentCzynszowy.Tresc
                                                    If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then lObjPrzesylkaEmail.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                                                    'Załączniki
                                                    lObjPrzesylkaEmail.AddZalacznik("DokumentOplat.pdf", lObjStream)
                                                    ' The stream is disposed as soon as AddZalacznik
                                                    ' returns, before the shipment is saved. Each
                                                    ' shipment is saved in its own transaction, so one
                                                    ' failed save does not undo the others.
                                                    If Not IsNothing(lObjStream) Then lObjStream.Dispose()
                                                    lObjPrzesylkaEmail.BeginTrans()
                                                    lRet = lObjPrzesylkaEmail.Save()
                                                    If lRet.BResult Then
                                                        lObjPrzesylkaEmail.CommitTrans()
                                                        lRetX.AddInfoItem(CInfoListItem.eInfoType.Info, "Dla dokumentu " & lObjDokumentCzynszowy.NrDokumentu & " poprawnie utworzono przesyłkę e-mail.")
                                                        lIntNum = lIntNum + 1
                                                    Else
                                                        'Wystąpił błąd podczas zapisywania przesyłki
                                                        lObjPrzesylkaEmail.RollbackTrans()
                                                        lRetX.AddInfoItemBlad(lObjDokumentCzynszowy.Platnik.Nazwa & ". " & lRet.GetMsg(0))
                                                    End If
                                                Else
                                                    'Wystąpił błąd podczas eksportu raportu
                                                    lRetX.AddInfoItemBlad(lObjDokumentCzynszowy.Platnik.Nazwa & ". " & lRet.GetMsg(0))
                                                End If
                                            Else
                                                'Wystąpił błąd podczas ustalania raportu
                                                lRetX.AddInfoItemBlad("Błąd raportu: " & lObjDokumentCzynszowy.Platnik.Nazwa & ". " & lRet.GetMsg(0))
                                            End If
                                        End If
                                    End If
                                    If lObjProgress.CancelPresed Then Exit For
                                Next
                                If Not IsNothing(lObjProgress) Then lObjProgress.Close()
                                lObjProgress = Nothing

                                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                ' lIntNum counts only saved shipments. Ten selected rows with
                                ' seven eligible payers and one save error give "Utworzono 6
                                ' przesyłek e-mail!", plus an info list with six confirmations and
                                ' one error.
                                MsgBox("Utworzono " & lIntNum & " przesyłek e-mail!", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                                If lRetX.InfoItems.Count > 0 Then
                                    'Pokaż info listę
                                    Dim lFrmInfoList As New frmInfoList
                                    lFrmInfoList.Item = lRetX.InfoItems
                                    lFrmInfoList.Show()
                                    lFrmInfoList.PVSetFocus("")
                                End If
                            End If
                        Else
                            lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                        End If

                    Case "PRINTPOWZBDOK"
                        ' The print and e-mail variants of collective notifications per document
                        ' share frmPrintSendDokCzPowZbDok and CPrintDokCzPowZbDok. They differ
                        ' only in the field that holds the form, which selects the OK handler, and
                        ' in the window title.
                        fDokCzPowWlDokPrint = New frmPrintSendDokCzPowZbDok
                        fDokCzPowWlDokPrint.Item = New CPrintDokCzPowZbDok(ObjApp.Config)
                        fDokCzPowWlDokPrint.Text = "Drukuj zbiorcze powiadomienia z podziałem na dokumenty"
                        fDokCzPowWlDokPrint.Show()
                        fDokCzPowWlDokPrint.PVSetFocus("")
                    Case "SENDEMAILPOWZBDOK"
                        fDokCzPowWlDokSend = New frmPrintSendDokCzPowZbDok
                        Dim lObj As New CPrintDokCzPowZbDok(ObjApp.Config)
                        ' The e-mail variant presets Odbiorcy to Email and disables the recipients
                        ' group box before the item is assigned, so the user cannot switch to
                        ' printing.
                        lObj.Odbiorcy = CPrintDokCzPowZbDok.EOdbiorcy.Email
                        fDokCzPowWlDokSend.GBoxOdbiorcy.Enabled = False
                        fDokCzPowWlDokSend.Item = lObj
                        fDokCzPowWlDokSend.Text = "Utwórz przesyłki e-mail w formie zbiorczych powiadomień z podziałem na dokumenty"
                        fDokCzPowWlDokSend.Show()
                        fDokCzPowWlDokSend.PVSetFocus("")
                    Case "GLOBALEXPORTDOKCZ"
                        ' Export collects the selected documents whose payer has EksportDokSprz =
                        ' Yes into a Collection. If none qualify, nothing else happens and no
                        ' message is shown. Otherwise CGlobalImpExp converts them, the user picks
                        ' a .csv path with overwrite confirmation, and the count reported is that
                        ' of lObjGlobalImpExp.Dokumenty. A failed conversion shows its info items
                        ' instead of a save dialog.
                        Dim lObjDokumentyCzynszowe As New Collection
                        Dim lObjGlobalImpExp As New CGlobalImpExp
                        Dim lRet As New CRet
                        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        Dim lObjZaznaczone As ArrayList = Me.DtGrid.PVGetSelectedRows
                        Dim lIntProc As Integer = 0
                        Dim lObjDokumentCzynszowy As CDokumentCzynszowy
                        For Each lIntRow As Integer In lObjZaznaczone
                            lIntProc = lIntProc + 1
                            lObjDokumentCzynszowy = Nothing
                            lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntRow)
                            If Not IsNothing(lObjDokumentCzynszowy) Then
                                If lObjDokumentCzynszowy.Platnik.EksportDokSprz = CApp.YesNo.Yes Then
                                    lObjDokumentyCzynszowe.Add(lObjDokumentCzynszowy)
                                End If
                            End If
                        Next
                        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        If lObjDokumentyCzynszowe.Count > 0 Then
                            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            lRet = lObjGlobalImpExp.ExpAddDokumentyFromDokCzList(lObjDokumentyCzynszowe)
                            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                            If lRet.BResult Then
                                Dim lDlg As New System.Windows.Forms.SaveFileDialog
                                lDlg.OverwritePrompt = True
                                lDlg.FileName = "EksportDokumentyCzynszowe"
                                lDlg.DefaultExt = "csv"
                                lDlg.Filter = "Text files (*.csv)|*.csv"
                                If lDlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                    lRet = lObjGlobalImpExp.ExpSaveToFile(lDlg.FileName)
                                    Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                    If lRet.BResult Then
                                        MsgBox("Wyeksportowano " & lObjGlobalImpExp.Dokumenty.Count & " dokumentów.", MsgBoxStyle.Information, "Eksport dokumentów")
                                    Else
                                        lRet.MessageBox("Eksport dokumentów", MsgBoxStyle.Information)
                                    End If
                                End If
                            Else
                                Dim lFrmInfoList As New frmInfoList
                                lFrmInfoList.Item = lRet.InfoItems
                                lFrmInfoList.Show()
                                lFrmInfoList.PVSetFocus("")
                            End If
                        End If

                    Case Else
                        ' Tags not handled here go to the base grid form, which handles its own
                        ' standard items.
                        MyBase.PVButtonClick(lStrButtonTag)
                End Select
        End Select
    End Sub
#End Region

#Region "SEND"
    ''' <summary>
    ''' Mails one document at once. The report is set up and exported to a PDF stream, then a
    ''' message from the user's SMTP address to the payer's e-mail is sent through
    ''' ObjApp.SendEmailMessage. Each step runs only if the previous one succeeded, and the CRet of
    ''' the last step attempted is returned. The wait cursor is switched on and off separately
    ''' around each slow step.
    ''' </summary>
    Private Function SendDokument(ByVal lObjDokumentCzynszowy As CDokumentCzynszowy, ByVal lObjReport As CBaseReport) As CRet
        Dim lRet As New CRet
        Dim lObjCrpReport As CCrpReport
        Dim lObjEmailMessage As CEmailMessage
        Dim lStream As System.IO.Stream = Nothing

        'Tworzenie pliku
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lObjCrpReport = New CCrpReport
        lRet = lObjCrpReport.SetReport(lObjReport)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If lRet.BResult Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            lRet = lObjCrpReport.Export(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, lStream)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            If lRet.BResult Then
                lObjEmailMessage = New CEmailMessage
                lObjEmailMessage.From = ObjApp.CurrentUser.SmtpUserEmail
                lObjEmailMessage.To = lObjDokumentCzynszowy.Platnik.Email
                lObjEmailMessage.Subject = lObjDokumentCzynszowy.NrDokumentu & " " & lObjDokumentCzynszowy.Tresc
                ' The body names the document type and number; the subject uses the number and
                ' Tresc, as SENDALL shipments do. The attachment is named DokCzynszowy.pdf.
                lObjEmailMessage.Body = "Dzień dobry. " & vbCrLf & "W załączeniu przesyłam " & lObjDokumentCzynszowy.TypDokumentu.Nazwa & " " & lObjDokumentCzynszowy.NrDokumentu
                lObjEmailMessage.AddAttachment("DokCzynszowy.pdf", lStream)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                lRet = ObjApp.SendEmailMessage(lObjEmailMessage)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End If
        Return lRet
    End Function
#End Region

    ''' <summary>
    ''' Builds one collective accounting document (CDokumentKsiegowy) for the first period of the
    ''' filter's accounting range and the filter's document type, then opens it in
    ''' frmDokumentKsiegowy. It needs a filter whose OkresKsiegowy and Typ objects exist, because
    ''' both are used without a check.
    ''' </summary>
    Private Sub GenerujPk()

        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Me.Filtr
        Dim lObjDokumentKsiegowy As New CDokumentKsiegowy

        Dim lObjZbiorczePk As New CZbiorczePk(lObjFiltr.OkresKsiegowy.OkresOd, lObjFiltr.Typ.Typ)
        lObjZbiorczePk.CreateZbiorczyDokumentKsiegowy(lObjDokumentKsiegowy)

        Dim lFrmDokumentKsiegowy As New frmDokumentKsiegowy
        lFrmDokumentKsiegowy.Item = lObjDokumentKsiegowy
        lFrmDokumentKsiegowy.Show()
        lFrmDokumentKsiegowy.PVSetFocus("DEFAULT")

    End Sub

    ''' <summary>
    ''' Handles save events from the correction form. The grid is refilled first so the new or
    ''' changed row exists, then the grid's own add or update event is raised. That event moves
    ''' focus to the row through frmDokumentyCzynszowe_PVBaseDataGridFormEvent, so the two calls
    ''' must stay in this order.
    ''' </summary>
    Private Sub fDokumentCzynszowyKorekta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentCzynszowyKorekta.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                Me.FillDataGrid()
                Me.PVRaiseBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, e.Item))

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                Me.FillDataGrid()
                Me.PVRaiseBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, e.Item))
        End Select
    End Sub

    ''' <summary>
    ''' On OK from the per-lokal filter, the form is closed and the field cleared before the report
    ''' is built, combining the grid filter with the options from the dialog. Close on its own only
    ''' clears the field.
    ''' </summary>
    Private Sub fFiltrDokumentyCzSkl_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrDokumentyCzSkl.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjFiltrDokumentyCzSkl As CFiltrDokumentyCzSkl = e.Item
                Me.fFiltrDokumentyCzSkl.Close()
                fFiltrDokumentyCzSkl = Nothing
                Dim lObjReport As CBaseReport = New CReportDokCzSkInd(CType(Me.Filtr, CFiltrDokumentyCzynszowe), lObjFiltrDokumentyCzSkl)
                lObjReport.SelectionFormula = ""
                Dim lFrmReport As New frmBaseReport
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrDokumentyCzSkl = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Same flow for the per-building variant, building CReportDokCzSklBud instead of the per-lokal
    ''' report.
    ''' </summary>
    Private Sub fFiltrDokumentyCzSklBud_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrDokumentyCzSklBud.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjFiltrDokumentyCzSkl As CFiltrDokumentyCzSkl = e.Item
                Me.fFiltrDokumentyCzSklBud.Close()
                fFiltrDokumentyCzSklBud = Nothing
                Dim lObjReport As CBaseReport = New CReportDokCzSklBud(CType(Me.Filtr, CFiltrDokumentyCzynszowe), lObjFiltrDokumentyCzSkl)
                lObjReport.SelectionFormula = ""
                Dim lFrmReport As New frmBaseReport
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrDokumentyCzSklBud = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' On OK, the print variant builds its own filter from the dialog and ignores the grid filter.
    ''' That filter has no accounting-period or status limit, takes the document date between DataOd
    ''' and DataDo, and adds osiedle, building and lokal type only when chosen. The field is cleared
    ''' after any event, not just OK.
    ''' </summary>
    Private Sub fDokCzPowWlDokPrint_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokCzPowWlDokPrint.PVFormEvent
        Dim lObjBaseReport As CBaseReport = Nothing
        Dim lObjPrintDokCzPowZbDok As CPrintDokCzPowZbDok = Nothing
        Dim lObjFiltrDokumentyCzynszowe As CFiltrDokumentyCzynszowe = Nothing
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fDokCzPowWlDokPrint.Close()
                lObjPrintDokCzPowZbDok = e.Item
                'Ustawianie filtra
                lObjFiltrDokumentyCzynszowe = New CFiltrDokumentyCzynszowe(mdlMain.ObjApp.DataSystemowa, mdlMain.ObjApp.CurrentUser.Config.Okres)
                lObjFiltrDokumentyCzynszowe.OkresKsiegowy.Is = False
                lObjFiltrDokumentyCzynszowe.DataDokumentu.DataOd = lObjPrintDokCzPowZbDok.DataOd
                lObjFiltrDokumentyCzynszowe.DataDokumentu.DataDo = lObjPrintDokCzPowZbDok.DataDo
                lObjFiltrDokumentyCzynszowe.DataDokumentu.Is = True
                lObjFiltrDokumentyCzynszowe.StatusDokumentu.Is = False
                ' Odbiorcy maps onto the owner e-mail flag. All leaves it unfiltered, Print
                ' selects owners with EmailSendOplaty = No, and Email selects those with Yes, so
                ' the printed and e-mailed groups do not overlap.
                Select Case lObjPrintDokCzPowZbDok.Odbiorcy
                    Case CPrintDokCzPowZbDok.EOdbiorcy.All
                        lObjFiltrDokumentyCzynszowe.EmailSendOplatyWlasciciel.Is = False
                    Case CPrintDokCzPowZbDok.EOdbiorcy.Print
                        lObjFiltrDokumentyCzynszowe.EmailSendOplatyWlasciciel.Is = True
                        lObjFiltrDokumentyCzynszowe.EmailSendOplatyWlasciciel.Value = CApp.YesNo.No
                    Case CPrintDokCzPowZbDok.EOdbiorcy.Email
                        lObjFiltrDokumentyCzynszowe.EmailSendOplatyWlasciciel.Is = True
                        lObjFiltrDokumentyCzynszowe.EmailSendOplatyWlasciciel.Value = CApp.YesNo.Yes
                End Select
                'Osiedle
                If Not IsNothing(lObjPrintDokCzPowZbDok.Osiedle) Then
                    lObjFiltrDokumentyCzynszowe.Osiedle.Is = True
                    lObjFiltrDokumentyCzynszowe.Osiedle.Item = lObjPrintDokCzPowZbDok.Osiedle
                End If
                'Budynek
                If Not IsNothing(lObjPrintDokCzPowZbDok.Budynek) Then
                    lObjFiltrDokumentyCzynszowe.Budynek.Is = True
                    lObjFiltrDokumentyCzynszowe.Budynek.Item = lObjPrintDokCzPowZbDok.Budynek
                End If
                'TypLokalu
                If Not IsNothing(lObjPrintDokCzPowZbDok.TypLokalu) Then
                    lObjFiltrDokumentyCzynszowe.TypLokalu.Is = True
                    lObjFiltrDokumentyCzynszowe.TypLokalu.Item = lObjPrintDokCzPowZbDok.TypLokalu
                End If
                ' Owner Id 0 is passed here, while the e-mail variant passes each owner's own Id.
                lObjBaseReport = New CReportDokCzPowZbDok(ObjApp, lObjFiltrDokumentyCzynszowe, lObjPrintDokCzPowZbDok, 0)
                Dim lFrmReport As New frmBaseReport
                lFrmReport.Show()
                lFrmReport.SetReport(lObjBaseReport)
        End Select
        fDokCzPowWlDokPrint = Nothing
    End Sub

    ''' <summary>
    ''' On OK from the e-mail variant, after the folder and SMTP checks, one query finds the
    ''' distinct owners with EmailSendOplaty = Yes, a non-empty e-mail and documents in the date
    ''' range and chosen location. For each owner a per-owner filter and report are built, exported
    ''' to PDF and saved as a shipment. The user first confirms the number of owners and may cancel
    ''' during the loop.
    ''' </summary>
    Private Sub fDokCzPowWlDokSend_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokCzPowWlDokSend.PVFormEvent
        Dim lObjBaseReport As CBaseReport = Nothing
        Dim lObjPrintDokCzPowZbDok As CPrintDokCzPowZbDok = Nothing
        Dim lObjFiltr As CFiltrDokumentyCzynszowe = Nothing
        Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing
        Dim lObjDataTable As DataTable = Nothing
        Dim lObjDataRow As DataRow = Nothing
        Dim lObjCommand As CSqlCommand = Nothing
        Dim lRet As New CRet
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fDokCzPowWlDokSend.Close()
                lObjPrintDokCzPowZbDok = e.Item
                'Folder przesyłek e-mail
                Dim lObjFolder As CFolderPrzesylekEmail = Nothing
                lObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.DokumentyCzynszowe)
                If IsNothing(lObjFolder) Then
                    MsgBox("Brak folderu przesyłek e-mail dla dokumentów czynszowych! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                    Exit Sub
                End If
                lRet = ObjApp.CurrentUser.SmtpCfgIsOk
                If lRet.BResult Then
                    'Pobranie listy właścicieli
                    lObjCommand = New CSqlCommand
                    lObjCommand.Command = "SELECT DISTINCT tbDokumentyCzynszowe.IdWlasciciela"
                    lObjCommand.From = "FROM tbDokumentyCzynszowe INNER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdWlasciciela = tbPozycjeSlownikow.Id INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN tbBudynki ON tbBudynki.Id = tbLokale.IdBudynku"
                    lObjCommand.WhereItems.Add("EmailSendOplaty = " & CInt(CApp.YesNo.Yes))
                    lObjCommand.WhereItems.Add("Email <> '' ")
                    ' The osiedle, building and lokal-type conditions are added, each with its
                    ' parameter, only when chosen in the dialog, matching the optional filters of
                    ' the print variant.
                    If Not IsNothing(lObjPrintDokCzPowZbDok.Osiedle) Then
                        lObjCommand.WhereItems.Add("tbBudynki.IdOsiedla = @IdOsiedla")
                        lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOsiedla", lObjPrintDokCzPowZbDok.Osiedle.Id))
                    End If
                    If Not IsNothing(lObjPrintDokCzPowZbDok.Budynek) Then
                        lObjCommand.WhereItems.Add("tbLokale.IdBudynku = @IdBudynku")
                        lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdBudynku", lObjPrintDokCzPowZbDok.Budynek.Id))
                    End If
                    If Not IsNothing(lObjPrintDokCzPowZbDok.TypLokalu) Then
                        lObjCommand.WhereItems.Add("tbLokale.IdTypuLokalu = @IdTypuLokalu")
                        lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdTypuLokalu", lObjPrintDokCzPowZbDok.TypLokalu.Id))
                    End If
                    lObjCommand.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu >= @DataOd")
                    lObjCommand.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu <= @DataDo")
                    lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(lObjPrintDokCzPowZbDok.DataOd)))
                    lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(lObjPrintDokCzPowZbDok.DataDo)))
                    lObjDataTable = ObjApp.Db.GetDataTable(lObjCommand)
                    ' An empty result shows the "no documents" message through CRet instead of
                    ' asking for confirmation.
                    If lObjDataTable.Rows.Count > 0 Then
                        If MsgBox("Utworzyć przesyłki e-mail do " & lObjDataTable.Rows.Count & " osób?", MsgBoxStyle.YesNo, "Tworzenie przesyłek e-mail") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        Dim lObjProgress As New frmProgress
                        lObjProgress.ItemProgress = New CProgress(0, "Tworzenie przesyłek e-mail ...", "Postęp")
                        lObjProgress.AllowCancel = True
                        lObjProgress.Show()
                        Dim lIntProc As Integer = 0
                        Dim lObjReportCrp As CCrpReport = Nothing
                        Dim lObjStream As System.IO.Stream = Nothing
                        Dim lObjPrzesylkaEmail As CPrzesylkaEmail = Nothing
                        Dim lRetX As New CRet
                        Dim lIntNum As Integer = 0
                        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        For Each lObjDataRow In lObjDataTable.Rows
                            lObjPozycjaSlownika = New CPozycjaSlownika(CInt(lObjDataRow("IdWlasciciela")))
                            ' Each owner is reloaded and checked again, and lIntProc counts only
                            ' owners that pass. With 5 owners found and the second skipped, the
                            ' last one processed shows "(4 z 5)" at 80%.
                            If lObjPozycjaSlownika.EmailSendOplaty = CApp.YesNo.Yes And lObjPozycjaSlownika.Email <> "" Then
                                lIntProc = lIntProc + 1
                                lObjProgress.ItemProgress = New CProgress(CInt((lIntProc / lObjDataTable.Rows.Count) * 100), "Tworzenie przesyłek e-mail ... (" & lIntProc & " z " & lObjDataTable.Rows.Count & ")", "Postęp")
                                'Filtr
                                lObjFiltr = New CFiltrDokumentyCzynszowe(mdlMain.ObjApp.DataSystemowa, mdlMain.ObjApp.CurrentUser.Config.Okres)
                                lObjFiltr.OkresKsiegowy.Is = False
                                lObjFiltr.DataDokumentu.DataOd = lObjPrintDokCzPowZbDok.DataOd
                                lObjFiltr.DataDokumentu.DataDo = lObjPrintDokCzPowZbDok.DataDo
                                lObjFiltr.DataDokumentu.Is = True
                                lObjFiltr.StatusDokumentu.Is = False
                                ' The filter limits each report to this owner, and the same
                                ' owner's Id is also passed to the report.
                                lObjFiltr.Wlasciciel.Item = lObjPozycjaSlownika
                                lObjFiltr.Wlasciciel.Is = True
                                lObjBaseReport = New CReportDokCzPowZbDok(ObjApp, lObjFiltr, lObjPrintDokCzPowZbDok, lObjPozycjaSlownika.Id)
                                'Konwersja raportu na pdf
                                lObjReportCrp = New CCrpReport
                                lRet = lObjReportCrp.SetReport(lObjBaseReport)
                                If lRet.BResult Then
                                    lObjStream = Nothing
                                    lRet = lObjReportCrp.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, lObjStream)
                                    If lRet.BResult Then
                                        'Tworzenie przesyłki
                                        lObjPrzesylkaEmail = New CPrzesylkaEmail
                                        lObjPrzesylkaEmail.Folder = lObjFolder
                                        'Adresat
                                        lObjPrzesylkaEmail.AddAdresat(lObjPozycjaSlownika, CAdresatPrzesylkiEmail.eTyp.Do)
                                        'Temat
                                        lObjPrzesylkaEmail.Temat = lObjPrintDokCzPowZbDok.Tytul
                                        'Treść
                                        lObjPrzesylkaEmail.Tresc = "W załączeniu: " & lObjPrintDokCzPowZbDok.Tytul
                                        If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then lObjPrzesylkaEmail.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                                        'Załączniki
                                        lObjPrzesylkaEmail.AddZalacznik("Oplaty.pdf", lObjStream)
                                        If Not IsNothing(lObjStream) Then lObjStream.Dispose()
                                        lObjPrzesylkaEmail.BeginTrans()
                                        lRet = lObjPrzesylkaEmail.Save()
                                        If lRet.BResult Then
                                            lObjPrzesylkaEmail.CommitTrans()
                                            lIntNum = lIntNum + 1
                                        Else
                                            'Wystąpił błąd podczas zapisywania przesyłki
                                            lObjPrzesylkaEmail.RollbackTrans()
                                            lRetX.AddInfoItemBlad(lObjPozycjaSlownika.Nazwa & ". " & lRet.GetMsg(0))
                                        End If
                                    Else
                                        'Wystąpił błąd podczas eksportu raportu
                                        lRetX.AddInfoItemBlad(lObjPozycjaSlownika.Nazwa & ". " & lRet.GetMsg(0))
                                    End If
                                Else
                                    'Wystąpił błąd podczas ustalania raportu
                                    lRetX.AddInfoItemBlad("Błąd raportu: " & lObjPozycjaSlownika.Nazwa & ". " & lRet.GetMsg(0))
                                End If
                                ' Cancel is checked only after an eligible owner has been
                                ' processed, so skipped owners do not end the loop.
                                If lObjProgress.CancelPresed Then Exit For
                            End If
                        Next
                        If Not IsNothing(lObjProgress) Then lObjProgress.Close()
                        lObjProgress = Nothing
                        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        ' The count reports saved shipments, not owners found; errors appear in
                        ' the info list shown afterwards.
                        MsgBox("Utworzono przesyłki e-mail dla " & lIntNum & " osób.", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                        If lRetX.InfoItems.Count > 0 Then
                            'Pokaż info listę
                            Dim lFrmInfoList As New frmInfoList
                            lFrmInfoList.Item = lRetX.InfoItems
                            lFrmInfoList.Show()
                            lFrmInfoList.PVSetFocus("")
                        End If
                    Else
                        'Brak pozycji do wysłania
                        lRet = New CRet(False, "Brak dokumentów do wysłania!")
                        lRet.MessageBox("Wysyłanie powiadomień", MsgBoxStyle.Information)
                    End If
                Else
                    lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                End If
        End Select
        fDokCzPowWlDokSend = Nothing
    End Sub

    ''' <summary>
    ''' Any event from the cross reports form, close included, only drops the reference.
    ''' </summary>
    Private Sub fCrossReports_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fCrossReports.PVFormEvent
        fCrossReports = Nothing
    End Sub

    ''' <summary>
    ''' On OK from the energy-shield options, the form is closed and then one of two routes is
    ''' taken, decided by the grid filter. When the filter restricts to payers with EmailSendOplaty
    ''' = Yes, e-mail shipments are created; otherwise one report covering the whole filter is
    ''' printed. Close on its own only clears the field.
    ''' </summary>
    Private Sub fPrintTarczaEnergetyczna_PVFormEvent(sender As Form, e As CFormEvent) Handles fPrintTarczaEnergetyczna.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lOPrintTarczaEnergetyczna As CPrintTarczaEnergetyczna = e.Item
                Me.fPrintTarczaEnergetyczna.Close()
                Me.fPrintTarczaEnergetyczna = Nothing

                'Check EmailSendOPlatyPlatnik
                If CType(Me.Filtr, CFiltrDokumentyCzynszowe).EmailSendOplatyPlatnik.Is = True AndAlso CType(Me.Filtr, CFiltrDokumentyCzynszowe).EmailSendOplatyPlatnik.Value = CApp.YesNo.Yes Then
                    'EMAI
                    Dim lObjReport As CBaseReport
                    Dim lRetX As New CRet
                    Dim lRet As CRet

                    lRet = ObjApp.CurrentUser.SmtpCfgIsOk
                    Dim lObjFolder As CFolderPrzesylekEmail
                    lObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.DokumentyCzynszowe)
                    lObjFolder = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.DokumentyCzynszowe)
                    If IsNothing(lObjFolder) Then
                        MsgBox("Brak folderu przesyłek e-mail dla dokumentów czynszowych! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                        ' Exit Select ends the OK handling here, so no shipment is created when
                        ' the folder is missing.
                        Exit Select
                    End If
                    If lRet.BResult Then
                        If MsgBox("Utworzyć przesyłki e-mail?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Przesyłki e-mail") = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                            ' Every row in the grid is visited (PVGetRows), not only the selected
                            ' ones.
                            Dim lObjZaznaczone As ArrayList = Me.DtGrid.PVGetRows
                            Dim lObjProgress As New frmProgress
                            lObjProgress.ItemProgress = New CProgress(0, "Tworzenie przesyłek e-mail ...", "Postęp")
                            lObjProgress.AllowCancel = False
                            lObjProgress.Show()
                            Dim lIntProc As Integer = 0
                            Dim lObjReportCrp As CCrpReport = Nothing
                            Dim lObjStream As System.IO.Stream = Nothing
                            Dim lObjPrzesylkaEmail As CPrzesylkaEmail = Nothing
                            Dim lIntNum As Integer = 0
                            Dim lObjDokumentCzynszowy As CDokumentCzynszowy
                            Dim lBool As Boolean

                            Dim lIntRow As Integer
                            For Each lIntRow In lObjZaznaczone
                                lIntProc = lIntProc + 1
                                lObjProgress.ItemProgress = New CProgress(CInt((lIntProc / lObjZaznaczone.Count) * 100), "Tworzenie przesyłek e-mail ... (" & lIntProc & " z " & lObjZaznaczone.Count & ")", "Postęp")
                                lObjDokumentCzynszowy = Nothing
                                lObjDokumentCzynszowy = Me.GetDbItemAtRow(lIntRow)
                                If Not IsNothing(lObjDokumentCzynszowy) Then
                                    lBool = False
                                    ' A document qualifies only if its lines contain at least one
                                    ' component chosen in the dialog. The search stops at the
                                    ' first match.
                                    For Each lObjSkladnik As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik In lOPrintTarczaEnergetyczna.Skladniki
                                        If lObjDokumentCzynszowy.Pozycje.ExistSkladnik(lObjSkladnik.Skladnik) Then
                                            lBool = True
                                            Exit For
                                        End If
                                    Next

                                    ' The filter tested the payer flag, but the shipment goes to
                                    ' the owner (Wlasciciel), whose own EmailSendOplaty = Yes and
                                    ' non-blank e-mail are required for each document.
                                    If lBool And lObjDokumentCzynszowy.Wlasciciel.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjDokumentCzynszowy.Wlasciciel.Email) <> "" Then
                                        ' The report covers this single document, using the
                                        ' dialog's options and the grid filter.
                                        lObjReport = New CReportTarczaEnergetyczna(lOPrintTarczaEnergetyczna, CType(Me.Filtr, CFiltrDokumentyCzynszowe), lObjDokumentCzynszowy)
                                        'Konwersja raportu na pdf
                                        lObjReportCrp = New CCrpReport
                                        lRet = lObjReportCrp.SetReport(lObjReport)
                                        If lRet.BResult Then
                                            lObjStream = Nothing
                                            lRet = lObjReportCrp.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, lObjStream)
                                            If lRet.BResult Then
                                                'Tworzenie przesyłki
                                                lObjPrzesylkaEmail = New CPrzesylkaEmail
                                                lObjPrzesylkaEmail.Folder = lObjFolder
                                                'Adresat
                                                lObjPrzesylkaEmail.AddAdresat(lObjDokumentCzynszowy.Wlasciciel, CAdresatPrzesylkiEmail.eTyp.Do)
                                                'Temat
                                                lObjPrzesylkaEmail.Temat = "Rządowa Tarcza Energetyczna"
                                                'Treść
                                                lObjPrzesylkaEmail.Tresc = "W załączeniu przesyłam Zawiadomienie o którym mowa w art. 23 ust. 3 z dnia 15 września 2022 r. o rozwiązaniach w zakresie niektórych źródeł ciepła w związku z sytuacją na rynku paliw (Dz. U. poz. 1967, z późn. zm.)"
                                                If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then lObjPrzesylkaEmail.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                                                'Załączniki
                                                lObjPrzesylkaEmail.AddZalacznik("Zawiadomienie.pdf", lObjStream)
                                                If Not IsNothing(lObjStream) Then lObjStream.Dispose()
                                                lObjPrzesylkaEmail.BeginTrans()
                                                lRet = lObjPrzesylkaEmail.Save()
                                                If lRet.BResult Then
                                                    lObjPrzesylkaEmail.CommitTrans()
                                                    lRetX.AddInfoItem(CInfoListItem.eInfoType.Info, "Dla dokumentu " & lObjDokumentCzynszowy.NrDokumentu & " poprawnie utworzono przesyłkę e-mail.")
                                                    lIntNum = lIntNum + 1
                                                Else
                                                    'Wystąpił błąd podczas zapisywania przesyłki
                                                    lObjPrzesylkaEmail.RollbackTrans()
                                                    lRetX.AddInfoItemBlad(lObjDokumentCzynszowy.Wlasciciel.Nazwa & ". " & lRet.GetMsg(0))
                                                End If
                                            Else
                                                'Wystąpił błąd podczas eksportu raportu
                                                lRetX.AddInfoItemBlad(lObjDokumentCzynszowy.Wlasciciel.Nazwa & ". " & lRet.GetMsg(0))
                                            End If
                                        Else
                                            'Wystąpił błąd podczas ustalania raportu
                                            lRetX.AddInfoItemBlad("Błąd raportu: " & lObjDokumentCzynszowy.Wlasciciel.Nazwa & ". " & lRet.GetMsg(0))
                                        End If
                                    End If
                                End If
                                If lObjProgress.CancelPresed Then Exit For
                            Next
                            If Not IsNothing(lObjProgress) Then lObjProgress.Close()
                            lObjProgress = Nothing

                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            MsgBox("Utworzono " & lIntNum & " przesyłek e-mail!", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                            If lRetX.InfoItems.Count > 0 Then
                                'Pokaż info listę
                                Dim lFrmInfoList As New frmInfoList
                                lFrmInfoList.Item = lRetX.InfoItems
                                lFrmInfoList.Show()
                                lFrmInfoList.PVSetFocus("")
                            End If
                        End If
                    Else
                        lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                    End If
                Else
                    ' Print route: one report for the whole grid filter, with Nothing in place of
                    ' a document.
                    Dim lObjReport As CBaseReport = New CReportTarczaEnergetyczna(lOPrintTarczaEnergetyczna, CType(Me.Filtr, CFiltrDokumentyCzynszowe), Nothing)

                    lObjReport.SelectionFormula = ""

                    Dim lFrmReport As New frmBaseReport
                    lFrmReport.Show()
                    lFrmReport.SetReport(lObjReport)
                End If


            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPrintTarczaEnergetyczna = Nothing
        End Select
    End Sub
End Class
