' Turns the program's rent documents and sales documents into KSeF FA(3) invoice object trees,
' checks the company settings those trees depend on, validates finished XML against a schema and
' renders an HTML preview through XSLT. CreateFa3DokCz and CreateFa3DokSprz both begin with
' ValidateUstawienia, then fill the tree in a fixed order: header, seller, buyer, optional third
' party, per-rate totals cross-checked against the gross amount, annotations, invoice rows and
' payment. The third party is built after the buyer because CreatePodmiot3Fa3Sprz reads the
' buyer's JST and GV flags. Inside a method, failures are raised as exceptions; at the public
' boundary they become CRet failures carrying the message text. The batch methods generate,
' validate and save one document at a time, each save in its own transaction.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

''' <summary>
''' Every member is Shared and the class declares no fields, so each call depends only on its
''' arguments and on the CApp instance passed in.
''' </summary>
Public Class CKsefFa3Tools

    ''' <summary>
    ''' Checks that the company data in the program configuration (lApp.Config) agrees with the
    ''' company record (lApp.Ewidencja) and is complete. The first failed check ends the run; its
    ''' message comes back as a failed CRet, and a fresh CRet means every check passed.
    ''' </summary>
    Public Shared Function ValidateUstawienia(ByVal lApp As CApp) As CRet
        Try

            ' Fails when CApp.ValidateNip rejects the configured NIP or when it differs from the
            ' record's NIP. The comparison is a plain string match, so a difference in punctuation
            ' or spacing alone is enough to fail.
            If Not CApp.ValidateNip(lApp.Config.FirmaNip) Or lApp.Config.FirmaNip <> lApp.Ewidencja.Nip Then
                Throw New Exception("Nieprawidłowy numer NIP. Sprawdź w Ustawienia->Konfiguracja programu:Firma oraz w ewidencji Administracja Ustawienia->Ewidencje.")
            End If

            ' The seller's street and post line are later copied from the company record into the
            ' invoice address, not from the configuration, so both must be non-blank here.
            If String.IsNullOrWhiteSpace(lApp.Ewidencja.Ulica) Then
                Throw New Exception("Nieprawidłowa ulica firmy. Sprawdź w ewidencji Administracja Ustawienia->Ewidencje.")
            End If

            If String.IsNullOrWhiteSpace(lApp.Ewidencja.Poczta) Then
                Throw New Exception("Nieprawidłowy kod pocztowy i poczta firmy. Sprawdź w ewidencji Administracja Ustawienia->Ewidencje.")
            End If

            ' The names must match exactly because the invoice takes the seller name from the
            ' configuration while the rest of the seller data comes from the record.
            If lApp.Config.FirmaNazwa <> lApp.Ewidencja.Nazwa Then
                Throw New Exception("Nieprawidłowa nazwa firmy. Sprawdź w Ustawienia->Konfiguracja programu:Firma oraz w ewidencji Administracja Ustawienia->Ewidencje.")
            End If

            ' This length check must run before the InStr test below: InStr returns the start
            ' position 1 for an empty search string, so an empty configured street would otherwise
            ' pass the containment test.
            If Len(lApp.Config.FirmaUlica) = 0 Then
                Throw New Exception("Nieprawidłowy adres (ulica). Ustawienia->Konfiguracja programu:Firma.")
            End If
            ' InStr returns 0 only when the configured street does not occur in the record's
            ' street. For example, a record street "Ulica 1 lok. 5" contains the configured "Ulica
            ' 1", returns a positive position and passes.
            If InStr(lApp.Ewidencja.Ulica, lApp.Config.FirmaUlica) = 0 Then
                Throw New Exception("Nieprawidłowy adres (ulica). Ustawienia->Konfiguracja programu:Firma.")
            End If

            ' The seller address on the invoice is always built with country code "PL", so any
            ' other configured code is rejected here instead of producing a mismatched invoice.
            If lApp.Config.FirmaKodKraju <> "PL" Then
                Throw New Exception("Nieprawidłowy kod kraju. Ustawienia->Konfiguracja programu:Firma.")
            End If

            ' The record keeps postal code and post office in one field, so the two configuration
            ' fields are joined with a single space before comparing. Code "11-222" and post
            ' "Poczta" become "11-222 Poczta", which must equal the record's Poczta exactly.
            If lApp.Config.FirmaKodPocztowy & " " & lApp.Config.FirmaPoczta <> lApp.Ewidencja.Poczta Then
                Throw New Exception("Nieprawidłowy kod pocztowy i poczta firmy. Sprawdź w Ustawienia->Konfiguracja programu:Firma oraz w ewidencji Administracja Ustawienia->Ewidencje.")
            End If

            ' The town is required because the invoice uses it as the place of issue (P_1M).
            If String.IsNullOrWhiteSpace(lApp.Config.FirmaMiejscowosc) Then
                Throw New Exception("Nieprawidłowa miejscowość. Ustawienia->Konfiguracja programu:Firma.")
            End If

            If String.IsNullOrWhiteSpace(lApp.Config.FirmaKodPocztowy) Then
                Throw New Exception("Nieprawidłowy kod pocztowy. Ustawienia->Konfiguracja programu:Firma.")
            End If

            If String.IsNullOrWhiteSpace(lApp.Config.FirmaPoczta) Then
                Throw New Exception("Nieprawidłowa poczta. Ustawienia->Konfiguracja programu:Firma.")
            End If

            ' Reached only when no check above threw.
            Return New CRet

        Catch ex As Exception
            ' Turns any exception, including one thrown by a check above, into a failed result
            ' that holds only its message text.
            Return New CRet(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Processes rent documents in list order. For each one it refuses a document that already has
    ''' a KSeF number or reference number, lets the document build and validate its own FA(3) data,
    ''' then saves it. It stops at the first failure, so documents handled before the failing one
    ''' stay committed and later ones are left untouched.
    ''' </summary>
    Public Shared Function CreateFa3XmlHtmlAndValidateAndSave(ByVal lApp As CApp, ByVal lDokumenty As List(Of CDokumentCzynszowy)) As CRet

        ' An empty list counts as a failure, not as nothing to do, so callers always get a message
        ' when nothing was processed.
        If lDokumenty.Count = 0 Then
            Return New CRet(False, "Brak dokumentów")
        End If

        For Each lDok As CDokumentCzynszowy In lDokumenty
            ' In Visual Basic, comparing Nothing with "" gives True, so a document whose number
            ' was never set passes this check like one holding an empty string.
            If lDok.KsefNumber <> "" Then
                Return New CRet(False, "Dokument " & lDok.NrDokumentu & " posiada już nr Ksef!")
            End If
            If lDok.ReferenceNumber <> "" Then
                Return New CRet(False, "Dokument " & lDok.NrDokumentu & " posiada już nr Ksef!")
            End If
            ' Generation and validation happen before any transaction is opened, so a document
            ' that fails them is never written and no rollback is needed.
            Dim lRet As CRet = lDok.CreateFa3XmlHtmlAndValidate(lApp)
            If Not lRet.BResult Then
                Return lRet
            End If

            ' The transaction covers only this document's Save; commit on success, rollback on
            ' failure, and the failing result is passed back to the caller unchanged.
            lDok.BeginTrans()
            lRet = lDok.Save()
            If lRet.BResult Then
                lDok.CommitTrans()
            Else
                lDok.RollbackTrans()
                Return lRet
            End If
        Next

        ' Reached only when every document was generated, validated and saved.
        Return New CRet
    End Function

    ''' <summary>
    ''' Sales-document version of the batch method above, with the same order: reject
    ''' already-numbered documents, generate and validate, then save each document in its own
    ''' transaction, stopping at the first failure.
    ''' </summary>
    Public Shared Function CreateFa3XmlHtmlAndValidateAndSave(ByVal lApp As CApp, ByVal lDokumenty As List(Of CDokumentSprzedazy)) As CRet

        If lDokumenty.Count = 0 Then
            Return New CRet(False, "Brak dokumentów")
        End If

        For Each lDok As CDokumentSprzedazy In lDokumenty
            If lDok.KsefNumber <> "" Then
                Return New CRet(False, "Dokument " & lDok.NrDokumentu & " posiada już nr Ksef!")
            End If
            If lDok.ReferenceNumber <> "" Then
                Return New CRet(False, "Dokument " & lDok.NrDokumentu & " posiada już nr Ksef!")
            End If
            Dim lRet As CRet
            lRet = lDok.CreateFa3XmlHtmlAndValidate(lApp)
            If Not lRet.BResult Then
                Return lRet
            End If

            lDok.BeginTrans()
            lRet = lDok.Save()
            If lRet.BResult Then
                lDok.CommitTrans()
            Else
                lDok.RollbackTrans()
                Return lRet
            End If
        Next

        Return New CRet
    End Function

    ''' <summary>
    ''' Builds the FA(3) invoice tree for one rent document into lFa3. The result is a success CRet
    ''' when the tree is complete; otherwise a failed CRet with the message of the first exception
    ''' raised. If the settings check fails, lFa3 is left as the caller passed it; any later failure
    ''' leaves lFa3 pointing at a partly filled tree.
    ''' </summary>
    Public Shared Function CreateFa3DokCz(ByVal lApp As CApp, ByVal lDokument As CDokumentCzynszowy, ByRef lFa3 As Ksef.Fa3.CFa3) As CRet
        ' After the settings check, lRet holds that check's successful result, and that same
        ' object is what the method returns on success.
        Dim lRet As New CRet
        ' The 22 and 23 percent rates share one pair of accumulators, as do 7 and 8 percent,
        ' because each pair is reported in the same invoice field group.
        Dim lWrNettoStVat_22_23 As Decimal = 0
        Dim lWrVatStVat_22_23 As Decimal = 0

        Dim lWrNettoStVat_7_8 As Decimal = 0
        Dim lWrVatStVat_7_8 As Decimal = 0

        Dim lWrNettoStVat_5 As Decimal = 0
        Dim lWrVatStVat_5 As Decimal = 0

        Dim lSumaNetto As Decimal = 0
        Dim lSumaVat As Decimal = 0

        Try
            ' The message of a failed settings check is rethrown from the result's first item, so
            ' the caller sees the same text that ValidateUstawienia produced.
            lRet = ValidateUstawienia(lApp)
            If Not lRet.BResult Then
                Throw New Exception(lRet.Item(0))
            End If

            ' A new tree replaces whatever the caller passed in; every section below is attached
            ' to this instance.
            lFa3 = New Ksef.Fa3.CFa3(New Ksef.Fa3.CFa3.CFaktura)

            lFa3.Faktura.Naglowek = New Ksef.Fa3.CFa3.CFaktura.CNaglowek
            With lFa3.Faktura.Naglowek
                .KodFormularza = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CKodFormularza
                .WariantFormularza = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CWariantFormularza
                ' The header's generation timestamp is the document date, not the current time.
                .DataWytworzeniaFa = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CDataWytworzeniaFa(lDokument.DataDokumentu)
            End With

            lFa3.Faktura.Podmiot1 = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1()
            With lFa3.Faktura.Podmiot1
                ' The EORI number is optional; an empty configured value leaves the element out
                ' entirely.
                If lApp.Config.FirmaNrEORI <> "" Then
                    .NrEORI = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CNrEORI(lApp.Config.FirmaNrEORI)
                End If
                ' The seller's NIP and name come from the configuration while street and post line
                ' come from the company record; ValidateUstawienia has just made sure the two
                ' sources agree.
                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne(lApp.Config.FirmaNip, lApp.Config.FirmaNazwa)
                .Adres = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CAdres("PL", lApp.Ewidencja.Ulica, lApp.Ewidencja.Poczta)
                ' Only the four listed statuses produce a status element; Brak, or any other
                ' value, leaves StatusInfoPodatnika unset.
                If lApp.Config.FirmaStatusPodatnika <> CGlobalConfig.EStatusPodatnika.Brak Then
                    Select Case lApp.Config.FirmaStatusPodatnika
                        Case CGlobalConfig.EStatusPodatnika.Likwidacja
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_post_likwidacyjne)
                        Case CGlobalConfig.EStatusPodatnika.Restrukturyzacja
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_post_restrukturyzacyjne)
                        Case CGlobalConfig.EStatusPodatnika.Upadlosc
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_stan_upadlosci)
                        Case CGlobalConfig.EStatusPodatnika.WSpadku
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Przedsiebiorstwo_w_spadku)
                    End Select
                End If
            End With
            lFa3.Faktura.Podmiot2 = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2()
            With lFa3.Faktura.Podmiot2
                ' Buyer data comes from the payer (Platnik) of the rent document.
                If Not String.IsNullOrWhiteSpace(lDokument.Platnik.NrEORI) Then
                    .NrEORI = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CNrEORI(lDokument.Platnik.NrEORI)
                End If
                ' UCase makes the "BRAK" marker case-insensitive, so "brak" or "Brak" also select
                ' identification without an ID. Any other value must pass CApp.ValidateNip or
                ' building stops with the offending number in the message.
                If UCase(lDokument.Platnik.Nip) = "BRAK" Then
                    .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
                Else
                    If Not CApp.ValidateNip(lDokument.Platnik.Nip) Then
                        Throw New Exception("Nieprawidłowy nip nabywcy (" & lDokument.Platnik.Nip & ").")
                    Else
                        .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip(lDokument.Platnik.Nip)
                    End If
                End If
                ' The name is attached after the identification object exists, because both
                ' branches above create a new DaneIdentyfikacyjne and would overwrite an earlier
                ' name.
                .DaneIdentyfikacyjne.Nazwa = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa(lDokument.KNazwa)

                ' Country comes from the payer record, while street and post line come from the
                ' copies stored on the document itself.
                .Adres = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CAdres(lDokument.Platnik.Kraj.Kod, lDokument.KUlica, lDokument.KPoczta)

                ' Exactly one of JST and GV is set to Tak only when the recipient's role is JST
                ' recipient or VAT group member recipient; in every other case, including no
                ' recipient, both are Nie. Both flags are always set, which CreatePodmiot3Fa3Sprz
                ' relies on when it reads them.
                If Not IsNothing(lDokument.Odbiorca) Then
                    If lDokument.Odbiorca.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.JST_odbiorca Or lDokument.Odbiorca.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.Czlonek_grupy_VAT_odbiorca Then
                        Select Case lDokument.Odbiorca.Podmiot3Rola
                            Case CKsefEnums.EPodmiot3Rola.JST_odbiorca
                                .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak)
                                .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                            Case CKsefEnums.EPodmiot3Rola.Czlonek_grupy_VAT_odbiorca
                                .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                                .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak)
                        End Select

                    Else
                        .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                        .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                    End If

                Else
                    .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                    .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                End If

            End With

            ' For rent documents a third party is added whenever a recipient exists. It must come
            ' after the buyer is complete because CreatePodmiot3Fa3Sprz reads the buyer's JST and
            ' GV flags, and any exception it throws is caught by this method's handler.
            If Not IsNothing(lDokument.Odbiorca) Then
                Dim lPodmiot3 As Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3
                lPodmiot3 = CreatePodmiot3Fa3Sprz(lDokument.Odbiorca, lFa3.Faktura.Podmiot2)
                lFa3.Faktura.Podmiot3Coll.Add(lPodmiot3)
            End If

            lFa3.Faktura.Fa = New Ksef.Fa3.CFa3.CFaktura.CFa
            With lFa3.Faktura.Fa
                ' Currency is fixed to PLN; no document currency is read.
                .KodWaluty = New Ksef.Fa3.CFa3.CFaktura.CFa.CKodWaluty("PLN")
                .P_1 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_1(lDokument.DataDokumentu)
                ' The place of issue is the configured town, which ValidateUstawienia has required
                ' to be non-blank.
                .P_1M = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_1M(lApp.Config.FirmaMiejscowosc)
                .P_2 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_2(lDokument.NrDokumentu)
                ' With the period flag on, the invoice carries the date range DataOd to DataDo.
                ' Otherwise a single event date is added only when it falls on another calendar
                ' day than the document date. Issue on the 5th with the event on the 3rd adds P_6;
                ' both on the same day add nothing.
                If lDokument.OkresFa = CApp.YesNo.Yes Then
                    .P_6_OkresFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CBaseP_6_OkresFa.COkresFa(lDokument.DataOd, lDokument.DataDo)
                Else
                    If lDokument.DataDokumentu.Date <> lDokument.DataZdarzenia.Date Then
                        .P_6_OkresFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CBaseP_6_OkresFa.CP_6(lDokument.DataZdarzenia)
                    End If
                End If

                ' SumWartoscNettoVat adds onto its ByRef arguments and never resets them, so each
                ' accumulator must be zeroed before its group is summed.
                lSumaNetto = 0 : lSumaVat = 0 : lWrNettoStVat_22_23 = 0 : lWrVatStVat_22_23 = 0
                ' Both rate symbols add into the same two totals. Rows of 100 net and 22 VAT at
                ' symbol 22 plus 200 net and 46 VAT at symbol 23 give one group of 300 net and 68
                ' VAT.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_22, lWrNettoStVat_22_23, lWrVatStVat_22_23)
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_23, lWrNettoStVat_22_23, lWrVatStVat_22_23)
                ' A group is written only when its net or VAT total is non-zero, so rates that do
                ' not appear leave their fields unset. Every written group also adds to the
                ' running totals used in the gross check.
                If lWrNettoStVat_22_23 <> 0 Or lWrVatStVat_22_23 <> 0 Then
                    lSumaNetto += lWrNettoStVat_22_23
                    lSumaVat += lWrVatStVat_22_23
                    ' The third constructor argument is always passed as 0 here.
                    .P_13_1_14_1_14_1W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_1_14_1_14_1W(lWrNettoStVat_22_23, lWrVatStVat_22_23, 0)  'SymbolKsef_22 | SymbolKsef_23
                End If

                lWrNettoStVat_7_8 = 0 : lWrVatStVat_7_8 = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_7, lWrNettoStVat_7_8, lWrVatStVat_7_8)
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_8, lWrNettoStVat_7_8, lWrVatStVat_7_8)
                If lWrNettoStVat_7_8 <> 0 Or lWrVatStVat_7_8 <> 0 Then
                    lSumaNetto += lWrNettoStVat_7_8
                    lSumaVat += lWrVatStVat_7_8
                    .P_13_2_14_2_14_2W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_2_14_2_14_2W(lWrNettoStVat_7_8, lWrVatStVat_7_8, 0)  'SymbolKsef_7 | SymbolKsef_8
                End If

                lWrNettoStVat_5 = 0 : lWrVatStVat_5 = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_5, lWrNettoStVat_5, lWrVatStVat_5)
                If lWrNettoStVat_5 <> 0 Or lWrVatStVat_5 <> 0 Then
                    lSumaNetto += lWrNettoStVat_5
                    lSumaVat += lWrVatStVat_5
                    .P_13_3_14_3_14_3W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_3_14_3_14_3W(lWrNettoStVat_5, lWrVatStVat_5, 0)  'SymbolKsef_5
                End If

                Dim lWrNetto As Decimal : lWrNetto = 0
                Dim lWrVat As Decimal : lWrVat = 0
                ' The zero-rate, exempt and not-taxable groups pass only the net total to their
                ' fields; their VAT still goes into the running VAT total, so a non-zero VAT on
                ' such rows still affects the gross check.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_KR, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_1 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_1(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_WDT, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_2 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_2(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_EX, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_3 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_3(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                ' The same "zw" total is reported here; the exemption basis itself is added
                ' further down from configuration and from each exempt row.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_zw, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_7(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                ' Rows whose rate symbol matches none of the symbols summed above add to no group,
                ' which the gross check below then exposes as a difference.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_np_II, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_9 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_9(lWrNetto)
                End If

                ' The document's gross amount must equal the sum of all written groups. With 300
                ' net and 68 VAT, 50 net and 4 VAT, and 20 exempt, the sum is 442, so a document
                ' gross of 442 passes and 441.99 throws with both amounts formatted to two
                ' decimals.
                If lDokument.WrBrutto <> lSumaNetto + lSumaVat Then
                    Throw New Exception("Kwota należności ogółem (" & Format(lDokument.WrBrutto, "0.00") & ") jest różna od sumy wartości (" & Format(lSumaNetto + lSumaVat, "0.00") & ") dla poszczególnych stawek. Sprawdź symbole Ksef dla stawek vat. Księgi->Definiowanie->Stawki podatku vat.")
                End If

                ' P_15 takes the document's stored gross, which the check above has proven equals
                ' the group totals.
                .P_15 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_15(lDokument.WrBrutto)

                .Adnotacje = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje
                With .Adnotacje
                    ' P_16, P_17, P_18 and P_23 are always set to the second choice; no document
                    ' data is read for them.
                    .P_16 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_16(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    .P_17 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_17(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    .P_18 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    ' Only the split-payment flag on the document switches P_18A to the first
                    ' choice.
                    If lDokument.Mpp = CApp.YesNo.Yes Then
                        .P_18A = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18A(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_1)
                    Else
                        .P_18A = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18A(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    End If

                    ' When any row has an exempt item, the document-level exemption basis must
                    ' come from configuration. Brak throws, each of the three other settings
                    ' selects one of the 19A, 19B or 19C elements carrying ZwolnieniePrzepis, and
                    ' any other value leaves Zwolnienie unset.
                    Dim lZw As Boolean = lDokument.ExistTowarUslugaZw()
                    If lZw Then
                        Select Case lApp.Config.Zwolnienie
                            Case CGlobalConfig.EZwolnienie.Brak
                                Throw New Exception("Na fakturze występuje pozycja ze stawką ""zw"". W opcji Ustawienia-Konfiguracja programu ustaw podstawę zwolnienia.")
                            Case CGlobalConfig.EZwolnienie.PrzepisUstawy
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19A(lApp.Config.ZwolnieniePrzepis)
                            Case CGlobalConfig.EZwolnienie.PrzepisDyrektywy
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19B(lApp.Config.ZwolnieniePrzepis)
                            Case CGlobalConfig.EZwolnienie.InnaPodstawa
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19C(lApp.Config.ZwolnieniePrzepis)
                        End Select
                    Else
                        ' Documents without exempt items get the marker that no exemption applies.
                        .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienie_P_19N
                    End If

                    .P_23 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_23(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    ' The margin section is always written with its "no margin procedure" choice.
                    .PMarzy = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CPMarzy
                    With .PMarzy
                        .P_PMarzyP_PMarzyN = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CPMarzy.CBaseP_PMarzy23N.CPMarzyP_PMarzyN
                    End With
                End With

                ' The KSeF type configured on the document type decides the invoice kind; only
                ' "VAT" and "KOR" are handled, and anything else stops building here before any
                ' rows are written.
                Select Case lDokument.TypDokumentu.TypDokumentuKsef
                    Case "VAT"
                        .RodzajFaktury = New Ksef.Fa3.CFa3.CFaktura.CFa.CRodzajFaktury.CRodzajFakturyVAT
                    Case "KOR"
                        .RodzajFaktury = New Ksef.Fa3.CFa3.CFaktura.CFa.CRodzajFaktury.CRodzajFakturyKOR
                    Case Else
                        Throw New Exception("Nie obsługiwany rodzaj faktury.")
                End Select

                ' Correction invoices also record the invoice being corrected: its date and number
                ' taken from the document's source fields.
                If lDokument.TypDokumentu.TypDokumentuKsef = "KOR" Then
                    .Info_Kor_KorZal_KorRoz = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz
                    With .Info_Kor_KorZal_KorRoz
                        Dim lDanaFaKorygowanej As New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej
                        With lDanaFaKorygowanej
                            .DataWystFaKorygowanej = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CDataWystFaKorygowanej(lDokument.DataDokumentuSrc)
                            .NrFaKorygowanej = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrFaKorygowanej(lDokument.NrDokumentuSrc)

                            ' With a known KSeF number of the corrected invoice, that number is
                            ' written; otherwise the element that marks the invoice as lacking one
                            ' is used.
                            If lDokument.NrKsefSrc <> "" Then
                                .NrKSeFNrKSeFN = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrKSeF_NrKSeFN.CNrKSeFNrKSeFFaKorygowanej(lDokument.NrKsefSrc)
                            Else
                                .NrKSeFNrKSeFN = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrKSeF_NrKSeFN.CNrKSeFN
                            End If
                        End With
                        .DaneFaKorygowanejColl.Add(lDanaFaKorygowanej)
                    End With
                End If

                ' The FP marker is driven by the JPK document type, independently of the KSeF type
                ' checked above.
                If lDokument.TypDokumentu.JPK_TypDokumentu = "FP" Then
                    .FP = New Ksef.Fa3.CFa3.CFaktura.CFa.CFP()
                End If

                ' The related-party marker comes from the payer's flag.
                If lDokument.Platnik.PodmiotPowiazany = CApp.YesNo.Yes Then
                    .TP = New Ksef.Fa3.CFa3.CFaktura.CFa.CTP()
                End If

                ' Whitespace-only text is treated as absent; non-blank text is written untrimmed
                ' under the key "Opis".
                If Trim(lDokument.Tresc) <> "" Then
                    Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                    lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Opis", lDokument.Tresc)
                    .DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                End If

                ' For a document tied to a unit, a "Dotyczy" line joins the trimmed building
                ' street and unit number with " / ". Street "Ulica 1" and unit "5" give "Ulica 1 /
                ' 5".
                If Not IsNothing(lDokument.Lokal) Then
                    Dim lDotyczy As String = Trim(lDokument.Lokal.Budynek.Ulica) & " / " & Trim(lDokument.Lokal.NrLokalu)
                    Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                    lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Dotyczy", lDotyczy)
                    .DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                End If

                ' Rows are built from the same invoice kind as above, so the Case Else here is
                ' reached only if that value changes between the two checks.
                Select Case lDokument.TypDokumentu.TypDokumentuKsef
                    Case "VAT"
                        Dim lFaWiersz As Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz = Nothing
                        Dim lNrWiersza As Integer = 1
                        ' One invoice row per document item, numbered from 1 in item order.
                        For Each lPoz As CPozycjaDokumentuCzynszowego In lDokument.Pozycje
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.SNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                ' The document type's VAT basis picks either net unit price and
                                ' net value or gross unit price and gross value; a basis that is
                                ' neither leaves both price fields empty. VAT amount and rate
                                ' symbol are written in every case.
                                Select Case lDokument.TypDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                ' An exempt row must name its own basis on the component; missing
                                ' basis stops building with the component name in the message. The
                                ' basis is stored as an extra description tied to this row number.
                                If lPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then
                                    If lPoz.Skladnik.Zwolnienie = CSkladnik.EZwolnienie.Brak Then
                                        Throw New Exception("Na dokumencie występuje pozycja zwolniona bez podania podstawy zwolnienia (" & lPoz.Skladnik.Nazwa & ")")
                                    Else
                                        Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                                        lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Podstawa zwolnienia", lPoz.Skladnik.ZwolnieniePrzepis, lNrWiersza)
                                        ' Inside With lFaWiersz a leading dot refers to the row,
                                        ' so the invoice-level description collection has to be
                                        ' reached through the full path from lFa3.
                                        lFa3.Faktura.Fa.DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                                    End If
                                End If

                                ' The GTU code is written only when the component has one.
                                If lPoz.Skladnik.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Skladnik.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            ' Incremented after the row is added, so the row number used by any
                            ' exemption description above matches this row.
                            lNrWiersza += 1
                        Next
                    ' A correction lists the rows as they were (marked StanPrzed) followed by the
                    ' rows as they should be, numbered in one sequence. Two source rows and three
                    ' corrected rows give numbers 1 and 2 for the former and 3, 4 and 5 for the
                    ' latter.
                    Case "KOR"
                        Dim lFaWiersz As Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz = Nothing
                        Dim lNrWiersza As Integer = 1
                        ' lNrWiersza2 is declared and initialised but not read in this branch.
                        Dim lNrWiersza2 As Integer = 1

                        ' Rows before correction come from the source items, each flagged with
                        ' StanPrzed; no exemption basis is attached to these rows.
                        For Each lPoz As CPozycjaDokumentuCzynszowegoSrc In lDokument.PozycjeSrc
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .StanPrzed = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.SNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                Select Case lDokument.TypDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                If lPoz.Skladnik.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Skladnik.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            lNrWiersza += 1
                        Next
                        ' Corrected rows continue the row counter left by the loop above instead
                        ' of restarting at 1.
                        For Each lPoz As CPozycjaDokumentuCzynszowego In lDokument.PozycjeMaByc
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.SNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                Select Case lDokument.TypDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                ' As for ordinary rows, an exempt corrected row needs a basis on
                                ' its component, and the description carries the continued row
                                ' number.
                                If lPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then
                                    If lPoz.Skladnik.Zwolnienie = CSkladnik.EZwolnienie.Brak Then
                                        Throw New Exception("Na dokumencie występuje pozycja zwolniona bez podania podstawy zwolnienia (" & lPoz.Skladnik.Nazwa & ")")
                                    Else
                                        Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                                        lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Podstawa zwolnienia", lPoz.Skladnik.ZwolnieniePrzepis, lNrWiersza)
                                        lFa3.Faktura.Fa.DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                                    End If
                                End If

                                If lPoz.Skladnik.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Skladnik.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            lNrWiersza += 1
                        Next
                    Case Else
                        Throw New Exception("Nie obsługiwany rodzaj faktury. FaWiersz")
                End Select

                ' Payment carries one due date, the payment form and, for rent documents, the
                ' payer's bank accounts.
                .Platnosc = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc
                With .Platnosc
                    ' A single due date taken from the document is always added.
                    Dim lTermin As New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CTerminPlatnosciColl.CTerminPlatnosci(lDokument.TerminPlatnosci)
                    .TerminPlatnosciColl.Add(lTermin)

                    ' Each program payment form maps to its FA(3) counterpart; Inna carries its
                    ' free-text description instead of an enumerated value.
                    Select Case lDokument.SposobZaplaty.FormaPlatnosci
                        Case CSposobZaplaty.EFormaPlatnosci.Inna
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciInna(lDokument.SposobZaplaty.PlatnoscInnaOpis)
                        Case CSposobZaplaty.EFormaPlatnosci.Gotowka
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Gotowka)
                        Case CSposobZaplaty.EFormaPlatnosci.Karta
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Karta)
                        Case CSposobZaplaty.EFormaPlatnosci.Bon
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Bon)
                        Case CSposobZaplaty.EFormaPlatnosci.Czek
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Czek)
                        Case CSposobZaplaty.EFormaPlatnosci.Kredyt
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Kredyt)
                        Case CSposobZaplaty.EFormaPlatnosci.Przelew
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Przelew)
                        Case CSposobZaplaty.EFormaPlatnosci.Mobilna
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Mobilna)
                        ' An unmapped payment form stops building instead of producing an invoice
                        ' without one.
                        Case Else
                            Throw New Exception("Nieprawidłowa forma płatności.")
                    End Select

                    ' Rent documents need at least one payer bank account whatever the payment
                    ' form is; all of the payer's accounts are copied in their stored order.
                    If lDokument.Platnik.RachunkiBankowe.Count = 0 Then
                        Throw New Exception(lDokument.NrDokumentu & ": Brak rachunku bankowego!")
                    Else
                        For Each lRachunekBankowy As CRachunekBankowyPozycjiSlownika _
                            In lDokument.Platnik.RachunkiBankowe
                            ' Each account entry carries the account number, the bank name and the
                            ' account's name from the payer's bank account record.
                            Dim lRachunekBankowyItem As _
                                New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CRachunekBankowyColl.CRachunekBankowy( _
                                                            lRachunekBankowy.NrRachunku, _
                                                            lRachunekBankowy.RachunekBankowy.NazwaBanku, _
                                                            lRachunekBankowy.RachunekBankowy.Nazwa)
                            .RachunekBankowyColl.Add(lRachunekBankowyItem)
                        Next
                    End If
                End With

            End With


            ' Returns the successful settings-check result kept in lRet.
            Return lRet
        Catch ex As Exception
            ' Any exception from building, including those from CreatePodmiot3Fa3Sprz, becomes a
            ' failed CRet with just the message.
            Return New CRet(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the FA(3) tree for one sales document the same way as CreateFa3DokCz. It differs in
    ''' the buyer source (Kontrahent), in adding a third party only when the recipient is another
    ''' record, in having no unit description, in taking item names and GTU codes from the product,
    ''' and in how the bank account is filled.
    ''' </summary>
    Public Shared Function CreateFa3DokSprz(ByVal lApp As CApp, ByVal lDokument As CDokumentSprzedazy, ByRef lFa3 As Ksef.Fa3.CFa3) As CRet
        Dim lRet As New CRet
        Dim lWrNettoStVat_22_23 As Decimal = 0
        Dim lWrVatStVat_22_23 As Decimal = 0

        Dim lWrNettoStVat_7_8 As Decimal = 0
        Dim lWrVatStVat_7_8 As Decimal = 0

        Dim lWrNettoStVat_5 As Decimal = 0
        Dim lWrVatStVat_5 As Decimal = 0

        Dim lSumaNetto As Decimal = 0
        Dim lSumaVat As Decimal = 0

        Try
            ' As in the rent-document builder, a failed settings check ends the call with its own
            ' message and leaves lFa3 untouched.
            lRet = ValidateUstawienia(lApp)
            If Not lRet.BResult Then
                Throw New Exception(lRet.Item(0))
            End If

            lFa3 = New Ksef.Fa3.CFa3(New Ksef.Fa3.CFa3.CFaktura)

            lFa3.Faktura.Naglowek = New Ksef.Fa3.CFa3.CFaktura.CNaglowek
            With lFa3.Faktura.Naglowek
                .KodFormularza = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CKodFormularza
                .WariantFormularza = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CWariantFormularza
                .DataWytworzeniaFa = New Ksef.Fa3.CFa3.CFaktura.CNaglowek.CDataWytworzeniaFa(lDokument.DataDokumentu)
            End With


            lFa3.Faktura.Podmiot1 = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1()
            With lFa3.Faktura.Podmiot1
                If lApp.Config.FirmaNrEORI <> "" Then
                    .NrEORI = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CNrEORI(lApp.Config.FirmaNrEORI)
                End If
                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne(lApp.Config.FirmaNip, lApp.Config.FirmaNazwa)
                .Adres = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CAdres("PL", lApp.Ewidencja.Ulica, lApp.Ewidencja.Poczta)
                If lApp.Config.FirmaStatusPodatnika <> CGlobalConfig.EStatusPodatnika.Brak Then
                    Select Case lApp.Config.FirmaStatusPodatnika
                        Case CGlobalConfig.EStatusPodatnika.Likwidacja
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_post_likwidacyjne)
                        Case CGlobalConfig.EStatusPodatnika.Restrukturyzacja
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_post_restrukturyzacyjne)
                        Case CGlobalConfig.EStatusPodatnika.Upadlosc
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_stan_upadlosci)
                        Case CGlobalConfig.EStatusPodatnika.WSpadku
                            .StatusInfoPodatnika = New Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(Ksef.Fa3.CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Przedsiebiorstwo_w_spadku)
                    End Select
                End If
            End With

            lFa3.Faktura.Podmiot2 = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2()
            With lFa3.Faktura.Podmiot2
                ' Buyer data comes from the document's contractor record; name, street and post
                ' line come from the copies on the document.
                If Not String.IsNullOrWhiteSpace(lDokument.Kontrahent.NrEORI) Then
                    .NrEORI = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CNrEORI(lDokument.Kontrahent.NrEORI)
                End If
                ' The "BRAK" marker is compared after UCase, so any letter case selects
                ' identification without an ID; other values must pass CApp.ValidateNip.
                If UCase(lDokument.Kontrahent.Nip) = "BRAK" Then
                    .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
                Else
                    If Not CApp.ValidateNip(lDokument.Kontrahent.Nip) Then
                        Throw New Exception("Nieprawidłowy nip nabywcy (" & lDokument.Kontrahent.Nip & ").")
                    Else
                        .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip(lDokument.Kontrahent.Nip)
                    End If
                End If
                .DaneIdentyfikacyjne.Nazwa = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa(lDokument.KNazwa)

                .Adres = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CAdres(lDokument.Kontrahent.Kraj.Kod, lDokument.KUlica, lDokument.KPoczta)

                ' The buyer's JST and GV flags follow the recipient's role exactly as for rent
                ' documents and are always set, which CreatePodmiot3Fa3Sprz needs.
                If Not IsNothing(lDokument.Odbiorca) Then
                    If lDokument.Odbiorca.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.JST_odbiorca Or lDokument.Odbiorca.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.Czlonek_grupy_VAT_odbiorca Then
                        Select Case lDokument.Odbiorca.Podmiot3Rola
                            Case CKsefEnums.EPodmiot3Rola.JST_odbiorca
                                .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak)
                                .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                            Case CKsefEnums.EPodmiot3Rola.Czlonek_grupy_VAT_odbiorca
                                .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                                .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak)
                        End Select

                    Else
                        .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                        .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                    End If

                Else
                    .JST = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CJST(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                    .GV = New Ksef.Fa3.CFa3.CFaktura.CPodmiot2.CGV(Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Nie)
                End If

            End With

            ' A recipient that is the same record as the buyer (equal Id) adds no third party;
            ' only a different recipient is described separately.
            If Not IsNothing(lDokument.Odbiorca) Then
                If Not lDokument.Kontrahent.Id = lDokument.Odbiorca.Id Then
                    Dim lPodmiot3 As Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3
                    lPodmiot3 = CreatePodmiot3Fa3Sprz(lDokument.Odbiorca, lFa3.Faktura.Podmiot2)
                    lFa3.Faktura.Podmiot3Coll.Add(lPodmiot3)
                End If
            End If

            lFa3.Faktura.Fa = New Ksef.Fa3.CFa3.CFaktura.CFa
            With lFa3.Faktura.Fa
                .KodWaluty = New Ksef.Fa3.CFa3.CFaktura.CFa.CKodWaluty("PLN")
                .P_1 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_1(lDokument.DataDokumentu)
                .P_1M = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_1M(lApp.Config.FirmaMiejscowosc)
                .P_2 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_2(lDokument.NrDokumentu)
                ' Same service-date rule as for rent documents: a period when flagged, otherwise
                ' an event date only on a different calendar day.
                If lDokument.OkresFa = CApp.YesNo.Yes Then
                    .P_6_OkresFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CBaseP_6_OkresFa.COkresFa(lDokument.DataOd, lDokument.DataDo)
                Else
                    If lDokument.DataDokumentu.Date <> lDokument.DataZdarzenia.Date Then
                        .P_6_OkresFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CBaseP_6_OkresFa.CP_6(lDokument.DataZdarzenia)
                    End If
                End If

                ' Totals are cleared before each group because the summing helper only adds to the
                ' values it receives.
                lSumaNetto = 0 : lSumaVat = 0 : lWrNettoStVat_22_23 = 0 : lWrVatStVat_22_23 = 0
                ' Rows at symbols 22 and 23 are combined into one group, so 50 net and 11.50 VAT
                ' plus 10 net and 2.30 VAT report 60 net and 13.80 VAT.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_22, lWrNettoStVat_22_23, lWrVatStVat_22_23)
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_23, lWrNettoStVat_22_23, lWrVatStVat_22_23)
                If lWrNettoStVat_22_23 <> 0 Or lWrVatStVat_22_23 <> 0 Then
                    lSumaNetto += lWrNettoStVat_22_23
                    lSumaVat += lWrVatStVat_22_23
                    .P_13_1_14_1_14_1W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_1_14_1_14_1W(lWrNettoStVat_22_23, lWrVatStVat_22_23, 0)  'SymbolKsef_22 | SymbolKsef_23
                End If

                lWrNettoStVat_7_8 = 0 : lWrVatStVat_7_8 = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_7, lWrNettoStVat_7_8, lWrVatStVat_7_8)
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_8, lWrNettoStVat_7_8, lWrVatStVat_7_8)
                If lWrNettoStVat_7_8 <> 0 Or lWrVatStVat_7_8 <> 0 Then
                    lSumaNetto += lWrNettoStVat_7_8
                    lSumaVat += lWrVatStVat_7_8
                    .P_13_2_14_2_14_2W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_2_14_2_14_2W(lWrNettoStVat_7_8, lWrVatStVat_7_8, 0)  'SymbolKsef_7 | SymbolKsef_8
                End If

                lWrNettoStVat_5 = 0 : lWrVatStVat_5 = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_5, lWrNettoStVat_5, lWrVatStVat_5)
                If lWrNettoStVat_5 <> 0 Or lWrVatStVat_5 <> 0 Then
                    lSumaNetto += lWrNettoStVat_5
                    lSumaVat += lWrVatStVat_5
                    .P_13_3_14_3_14_3W = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_3_14_3_14_3W(lWrNettoStVat_5, lWrVatStVat_5, 0)  'SymbolKsef_5
                End If

                Dim lWrNetto As Decimal : lWrNetto = 0
                Dim lWrVat As Decimal : lWrVat = 0
                ' The zero-rate and exempt groups write only their net totals, but their VAT is
                ' still counted toward the gross check.
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_KR, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_1 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_1(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_WDT, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_2 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_2(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_0_EX, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_6_3 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_6_3(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_zw, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_7(lWrNetto)
                End If
                lWrNetto = 0 : lWrVat = 0
                Call SumWartoscNettoVat(lDokument, CStawkaVat.SymbolKsef_np_II, lWrNetto, lWrVat)
                If lWrNetto <> 0 Or lWrVat <> 0 Then
                    lSumaNetto += lWrNetto
                    lSumaVat += lWrVat
                    .P_13_9 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_13_9(lWrNetto)
                End If

                ' Sales documents use the same gross check: a document gross that differs from the
                ' sum over all written groups by even 0.01 stops building.
                If lDokument.WrBrutto <> lSumaNetto + lSumaVat Then
                    Throw New Exception("Kwota należności ogółem (" & Format(lDokument.WrBrutto, "0.00") & ") jest różna od sumy wartości (" & Format(lSumaNetto + lSumaVat, "0.00") & ") dla poszczególnych stawek. Sprawdź symbole Ksef dla stawek vat. Księgi->Definiowanie->Stawki podatku vat.")
                End If

                .P_15 = New Ksef.Fa3.CFa3.CFaktura.CFa.CP_15(lDokument.WrBrutto)

                .Adnotacje = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje
                With .Adnotacje
                    .P_16 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_16(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    .P_17 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_17(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    .P_18 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    If lDokument.Mpp = CApp.YesNo.Yes Then
                        .P_18A = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18A(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_1)
                    Else
                        .P_18A = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_18A(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    End If

                    ' An exempt item needs a configured exemption basis at document level; Brak
                    ' throws and the three other settings pick the 19A, 19B or 19C element.
                    Dim lZw As Boolean = lDokument.ExistTowarUslugaZw()
                    If lZw Then
                        Select Case lApp.Config.Zwolnienie
                            Case CGlobalConfig.EZwolnienie.Brak
                                Throw New Exception("Na fakturze występuje pozycja ze stawką ""zw"". W opcji Ustawienia-Konfiguracja programu ustaw podstawę zwolnienia.")
                            Case CGlobalConfig.EZwolnienie.PrzepisUstawy
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19A(lApp.Config.ZwolnieniePrzepis)
                            Case CGlobalConfig.EZwolnienie.PrzepisDyrektywy
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19B(lApp.Config.ZwolnieniePrzepis)
                            Case CGlobalConfig.EZwolnienie.InnaPodstawa
                                .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19C(lApp.Config.ZwolnieniePrzepis)
                        End Select
                    Else
                        .Zwolnienie = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienie_P_19N
                    End If

                    .P_23 = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CP_23(Ksef.Fa3.CFa3.CWybor_1_2.EWybor.Wybor_2)
                    .PMarzy = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CPMarzy
                    With .PMarzy
                        .P_PMarzyP_PMarzyN = New Ksef.Fa3.CFa3.CFaktura.CFa.CAdnotacje.CPMarzy.CBaseP_PMarzy23N.CPMarzyP_PMarzyN
                    End With


                End With

                ' For sales documents the KSeF type and VAT basis are read from the document kind
                ' (RodzajDokumentu) instead of a document type.
                Select Case lDokument.RodzajDokumentu.TypDokumentuKsef
                    Case "VAT"
                        .RodzajFaktury = New Ksef.Fa3.CFa3.CFaktura.CFa.CRodzajFaktury.CRodzajFakturyVAT
                    Case "KOR"
                        .RodzajFaktury = New Ksef.Fa3.CFa3.CFaktura.CFa.CRodzajFaktury.CRodzajFakturyKOR
                    Case Else
                        Throw New Exception("Nie obsługiwany rodzaj faktury.")
                End Select

                If lDokument.RodzajDokumentu.TypDokumentuKsef = "KOR" Then
                    .Info_Kor_KorZal_KorRoz = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz
                    With .Info_Kor_KorZal_KorRoz
                        Dim lDanaFaKorygowanej As New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej
                        With lDanaFaKorygowanej
                            .DataWystFaKorygowanej = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CDataWystFaKorygowanej(lDokument.DataDokumentuSrc)
                            .NrFaKorygowanej = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrFaKorygowanej(lDokument.NrDokumentuSrc)

                            If lDokument.NrKsefSrc <> "" Then
                                .NrKSeFNrKSeFN = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrKSeF_NrKSeFN.CNrKSeFNrKSeFFaKorygowanej(lDokument.NrKsefSrc)
                            Else
                                .NrKSeFNrKSeFN = New Ksef.Fa3.CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrKSeF_NrKSeFN.CNrKSeFN
                            End If
                        End With
                        .DaneFaKorygowanejColl.Add(lDanaFaKorygowanej)
                    End With
                End If

                ' The FP marker follows the JPK type of the document kind.
                If lDokument.RodzajDokumentu.JPK_TypDokumentu = "FP" Then
                    .FP = New Ksef.Fa3.CFa3.CFaktura.CFa.CFP()
                End If

                ' The related-party marker follows the contractor's flag.
                If lDokument.Kontrahent.PodmiotPowiazany = CApp.YesNo.Yes Then
                    .TP = New Ksef.Fa3.CFa3.CFaktura.CFa.CTP()
                End If

                ' Only a non-blank text adds the "Opis" description; sales documents have no
                ' unit-related description.
                If Trim(lDokument.Tresc) <> "" Then
                    Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                    lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Opis", lDokument.Tresc)
                    .DodatkowyOpisColl.Add(lDodatkowyOpisItem)

                End If

                Select Case lDokument.RodzajDokumentu.TypDokumentuKsef
                    Case "VAT"
                        Dim lFaWiersz As Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz = Nothing
                        Dim lNrWiersza As Integer = 1
                        ' One row per item, numbered from 1; the row name comes from the item's
                        ' TNazwa.
                        For Each lPoz As CPozycjaDokumentuSprzedazy In lDokument.Pozycje
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.TNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                Select Case lDokument.RodzajDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                ' The exemption basis for a sales row comes from the product
                                ' (Towar); a product without one stops building with the product
                                ' name in the message.
                                If lPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then
                                    If lPoz.Towar.Zwolnienie = CTowar.EZwolnienie.Brak Then
                                        Throw New Exception("Na dokumencie występuje pozycja zwolniona bez podania podstawy zwolnienia (" & lPoz.Towar.Nazwa & ")")
                                    Else
                                        Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                                        ' The description goes to the invoice-level collection
                                        ' through the full path because the leading dot here
                                        ' refers to the row.
                                        lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Podstawa zwolnienia", lPoz.Towar.ZwolnieniePrzepis, lNrWiersza)
                                        lFa3.Faktura.Fa.DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                                    End If
                                End If

                                If lPoz.Towar.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Towar.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            lNrWiersza += 1
                        Next
                    Case "KOR"
                        Dim lFaWiersz As Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz = Nothing
                        Dim lNrWiersza As Integer = 1
                        Dim lNrWiersza2 As Integer = 1

                        ' Source rows of a correction are flagged StanPrzed and take their GTU
                        ' code from the product; no exemption basis is attached to them.
                        For Each lPoz As CPozycjaDokumentuSprzedazySrc In lDokument.PozycjeSrc
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .StanPrzed = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.TNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                Select Case lDokument.RodzajDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                If lPoz.Towar.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Towar.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            lNrWiersza += 1
                        Next
                        ' Corrected rows keep counting from where the source rows ended.
                        For Each lPoz As CPozycjaDokumentuSprzedazy In lDokument.PozycjeMaByc
                            lFaWiersz = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lFaWiersz
                                .NrWierszaFa = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(lNrWiersza)
                                .P_7 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7(lPoz.TNazwa)
                                .P_8A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A(lPoz.Jm.Nazwa)
                                .P_8B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(lPoz.Ilosc)

                                Select Case lDokument.RodzajDokumentu.VatOd
                                    Case CApp.eVatOd.Netto
                                        .P_9A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(lPoz.CenaNetto)
                                        .P_11 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(lPoz.WrNetto)
                                    Case CApp.eVatOd.Brutto
                                        .P_9B = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(lPoz.CenaBrutto)
                                        .P_11A = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(lPoz.WrBrutto)
                                End Select

                                .P_11Vat = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(lPoz.WrVat)
                                .P_12 = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(lPoz.StawkaVat.SymbolKsef)

                                If lPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then
                                    If lPoz.Towar.Zwolnienie = CTowar.EZwolnienie.Brak Then
                                        ' This message names the row by its item name, while the
                                        ' ordinary-row branch names the product.
                                        Throw New Exception("Na dokumencie występuje pozycja zwolniona bez podania podstawy zwolnienia (" & lPoz.TNazwa & ")")
                                    Else
                                        Dim lDodatkowyOpisItem As Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis
                                        lDodatkowyOpisItem = New Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis("Podstawa zwolnienia", lPoz.Towar.ZwolnieniePrzepis, lNrWiersza)
                                        lFa3.Faktura.Fa.DodatkowyOpisColl.Add(lDodatkowyOpisItem)
                                    End If
                                End If

                                If lPoz.Towar.JPK_GTU <> "" Then
                                    .GTU = New Ksef.Fa3.CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lPoz.Towar.JPK_GTU)
                                End If

                            End With
                            .FaWierszColl.Add(lFaWiersz)
                            lNrWiersza += 1
                        Next
                    Case Else
                        Throw New Exception("Nie obsługiwany rodzaj faktury. FaWiersz")
                End Select


                ' Payment holds one due date and the payment form; a bank account is added only
                ' for transfer payments.
                .Platnosc = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc
                With .Platnosc
                    Dim lTermin As New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CTerminPlatnosciColl.CTerminPlatnosci(lDokument.TerminPlatnosci)
                    .TerminPlatnosciColl.Add(lTermin)

                    Select Case lDokument.SposobZaplaty.FormaPlatnosci
                        Case CSposobZaplaty.EFormaPlatnosci.Inna
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciInna(lDokument.SposobZaplaty.PlatnoscInnaOpis)
                        Case CSposobZaplaty.EFormaPlatnosci.Gotowka
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Gotowka)
                        Case CSposobZaplaty.EFormaPlatnosci.Karta
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Karta)
                        Case CSposobZaplaty.EFormaPlatnosci.Bon
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Bon)
                        Case CSposobZaplaty.EFormaPlatnosci.Czek
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Czek)
                        Case CSposobZaplaty.EFormaPlatnosci.Kredyt
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Kredyt)
                        Case CSposobZaplaty.EFormaPlatnosci.Przelew
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Przelew)
                            ' Only a transfer needs an account: the document must reference one,
                            ' otherwise building stops with the document number in the message.
                            If Not IsNothing(lDokument.RachunekBankowy) Then
                                ' The account number is trimmed and the bank name comes from the
                                ' document; the account name is always passed as an empty string.
                                Dim lRachunekBankowy As New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CRachunekBankowyColl.CRachunekBankowy(Trim(lDokument.NrRachunkuBankowego), lDokument.NazwaBanku, "")
                                .RachunekBankowyColl.Add(lRachunekBankowy)
                            Else
                                Throw New Exception(lDokument.NrDokumentu & ": Brak rachunku bankowego!")
                            End If
                        Case CSposobZaplaty.EFormaPlatnosci.Mobilna
                            .FormaPlatnosci = New Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Mobilna)
                        Case Else
                            Throw New Exception("Nieprawidłowa forma płatności.")
                    End Select

                End With

            End With

            ' On success this is the result object returned by the settings check.
            Return lRet
        Catch ex As Exception
            Return New CRet(False, ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Adds the net and VAT values of every rent item whose KSeF rate symbol equals the given
    ''' symbol onto the caller's ByRef totals. It never resets them, which lets the callers merge
    ''' two symbols into one group; callers must zero the totals first. No matching item leaves both
    ''' values unchanged.
    ''' </summary>
    Private Shared Sub SumWartoscNettoVat(ByVal lDokument As CDokumentCzynszowy, ByVal lSymbolStawkiVatFa3 As String, ByRef lWrNetto As Decimal, ByRef lWrVat As Decimal)
        For Each lPoz As CPozycjaDokumentuCzynszowego In lDokument.Pozycje
            ' An exact string comparison of symbols; an item whose rate carries an unexpected
            ' symbol matches no call and is left out of every group.
            If lPoz.StawkaVat.SymbolKsef = lSymbolStawkiVatFa3 Then
                lWrNetto += lPoz.WrNetto
                lWrVat += lPoz.WrVat
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sales-document overload with the same accumulate-only behaviour: matching items' net and VAT
    ''' are added to the caller's totals, which must be zeroed beforehand.
    ''' </summary>
    Private Shared Sub SumWartoscNettoVat(ByVal lDokument As CDokumentSprzedazy, ByVal lSymbolStawkiVatFa3 As String, ByRef lWrNetto As Decimal, ByRef lWrVat As Decimal)
        For Each lPoz As CPozycjaDokumentuSprzedazy In lDokument.Pozycje
            If lPoz.StawkaVat.SymbolKsef = lSymbolStawkiVatFa3 Then
                lWrNetto += lPoz.WrNetto
                lWrVat += lPoz.WrVat
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the third-party entry for a recipient record. It reports problems by throwing, so it
    ''' must be called inside a caller's Try; both callers here are. It reads lPodmiot2.JST and
    ''' lPodmiot2.GV, so the buyer must already have both flags set.
    ''' </summary>
    Private Shared Function CreatePodmiot3Fa3Sprz(ByVal lOdbiorca As CPozycjaSlownika, _
                                                  ByVal lPodmiot2 As Ksef.Fa3.CFa3.CFaktura.CPodmiot2) As Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3
        Dim lPodmiot3 As New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3

        With lPodmiot3
            ' A recipient with no role is rejected before anything else is filled.
            If lOdbiorca.Podmiot3Rola = CKsefEnums.EPodmiot3Rola.Brak Then
                Throw New Exception("Podmiot3 nie ma zdefiniowanej roli!")
            End If

            ' EORI is optional and written only when non-blank.
            If Not String.IsNullOrWhiteSpace(lOdbiorca.NrEORI) Then
                .NrEORI = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CNrEORI(lOdbiorca.NrEORI)
            End If

            ' When the buyer is marked JST, the recipient must hold the JST recipient role. Its
            ' identifier is a NIP or an internal ID (IDWew), each checked by its CApp validator,
            ' and the role written is fixed instead of copied from the record.
            If lPodmiot2.JST.Value = Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak Then
                Select Case lOdbiorca.Podmiot3Rola
                    Case CKsefEnums.EPodmiot3Rola.JST_odbiorca
                        Select Case lOdbiorca.Podmiot3RodzajIden
                            Case CKsefEnums.EPodmiot3RodzajIden.Nip
                                If Not CApp.ValidateNip(lOdbiorca.Nip) Then
                                    Throw New Exception("Nieprawidłowy NIP Podmiotu3!")
                                End If
                                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip(lOdbiorca.Nip)
                            Case CKsefEnums.EPodmiot3RodzajIden.IDWew
                                If Not CApp.ValidateIDWew(lOdbiorca.IDWew) Then
                                    Throw New Exception("Nieprawidłowe IDWew Podmiotu3!")
                                End If
                                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew(lOdbiorca.IDWew)
                            Case Else
                                ' A recipient with an identifier kind other than NIP or IDWew is
                                ' rejected in this branch.
                                Throw New Exception("Nieznany rodzaj identyfikatora Podmiotu3!")
                        End Select
                        .Rola = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3(Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3.ERola.JST_odbiorca)
                    Case Else
                        ' Reached when the buyer is flagged JST but the recipient's role is
                        ' different.
                        Throw New Exception("Nabywca jest oznaczony jako JST lecz Podmiot3 nie ma roli JST - odbiorca!")
                End Select
            ElseIf lPodmiot2.GV.Value = Ksef.Fa3.CFa3.CTak1Nie2.ETakNie.Tak Then
                Select Case lOdbiorca.Podmiot3Rola
                    Case CKsefEnums.EPodmiot3Rola.Czlonek_grupy_VAT_odbiorca
                        Select Case lOdbiorca.Podmiot3RodzajIden
                            Case CKsefEnums.EPodmiot3RodzajIden.Nip
                                If Not CApp.ValidateNip(lOdbiorca.Nip) Then
                                    Throw New Exception("Nieprawidłowy NIP Podmiotu3!")
                                End If
                                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip(lOdbiorca.Nip)
                            Case CKsefEnums.EPodmiot3RodzajIden.IDWew
                                If Not CApp.ValidateIDWew(lOdbiorca.IDWew) Then
                                    Throw New Exception("Nieprawidłowe IDWew Podmiotu3!")
                                End If
                                .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew(lOdbiorca.IDWew)
                            Case Else
                                Throw New Exception("Nieznany rodzaj identyfikatora Podmiotu3!")
                        End Select
                        .Rola = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3(Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3.ERola.Czlonek_grupy_VAT_odbiorca)
                    Case Else
                        Throw New Exception("Nabywca jest oznaczony jako GV lecz Podmiot3 nie ma roli GV - odbiorca!")
                End Select
            Else
                ' When the buyer has neither flag, any role other than Brak is accepted and the
                ' identifier still has to be a valid NIP or IDWew.
                Select Case lOdbiorca.Podmiot3RodzajIden
                    Case CKsefEnums.EPodmiot3RodzajIden.Nip
                        If Not CApp.ValidateNip(lOdbiorca.Nip) Then
                            Throw New Exception("Nieprawidłowy NIP Podmiotu3!")
                        End If
                        .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip(lOdbiorca.Nip)
                    Case CKsefEnums.EPodmiot3RodzajIden.IDWew
                        If Not CApp.ValidateIDWew(lOdbiorca.IDWew) Then
                            Throw New Exception("Nieprawidłowe IDWew Podmiotu3!")
                        End If
                        .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew(lOdbiorca.IDWew)
                    Case Else
                        ' An unknown identifier kind throws right after this assignment, so the
                        ' no-ID identification is never returned from this path.
                        .DaneIdentyfikacyjne = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
                        Throw New Exception("Nieznany rodzaj identyfikatora Podmiotu3!")
                End Select
                ' The program's role value is assigned directly to the FA(3) role enumeration, so
                ' the two enumerations must keep matching underlying numeric values for each role.
                Dim lRola As Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3.ERola
                lRola = lOdbiorca.Podmiot3Rola
                .Rola = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3(lRola)
            End If
            ' Name and address come from the recipient record itself; unlike the buyer, there are
            ' no document-level copies.
            .DaneIdentyfikacyjne.Nazwa = New Ksef.Fa3.CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CNazwa(lOdbiorca.Nazwa)
            .Adres = New Ksef.Fa3.CFa3.CFaktura.CBasePodmiot.CAdres(lOdbiorca.Kraj.Kod, lOdbiorca.Ulica, lOdbiorca.Poczta)

        End With

        Return lPodmiot3
    End Function

    ''' <summary>
    ''' Checks an XML document against the given schema with the PvXsdTools validator. Success
    ''' returns a fresh CRet; failure returns a general message followed by each validator error as
    ''' a separate error item. Exceptions from the validator are not caught here.
    ''' </summary>
    Public Shared Function ValidateFa3Xml(ByVal lXml As String, ByVal lXsd As String) As CRet
        Dim lRet As New CRet
        ' A fresh validator per call means its error list contains only this call's errors.
        Dim lXmlValidator As New PvXsdTools.CXmlValidator(Nothing)
        Dim lValidateWg As Boolean

        lValidateWg = lXmlValidator.ValidateXml(lXml, lXsd)

        If lValidateWg Then
            Return New CRet
        Else
            lRet = New CRet(False, "Walidacja struktury FA3 nie powiodła się.")
            ' Errors are added in the order the validator collected them.
            For Each lErrors As String In lXmlValidator.Errors
                lRet.AddInfoItemBlad(lErrors)
            Next

            Return lRet
        End If
    End Function

    ''' <summary>
    ''' Produces an HTML view of FA(3) XML by applying the Fa3.xsl stylesheet from the program's
    ''' resources. The HTML is returned through lHtmlPreview; on failure it is not assigned and the
    ''' result carries a prefixed message.
    ''' </summary>
    Public Shared Function CreateFa3HtmlPreview(ByVal lXml As String, ByRef lHtmlPreview As String) As CRet
        Try
            Dim lXsltTransformer As New PvXsdTools.CXsltTransformer
            Dim lUrlResolver As New PvXsdTools.CXmlUrlResolver

            ' The resolver is given the shared templates and the two code-list schemas under their
            ' file names, so references to those names during the transform are served from the
            ' program's resources.
            lUrlResolver.UriSources.Add("WspolneSzablonyWizualizacji_v12-0E.xsl", CApp.GetResourceFileAsString("WspolneSzablonyWizualizacji_v12-0E.xsl"))
            lUrlResolver.UriSources.Add("KodyWalut_v1-0E.xsd", CApp.GetResourceFileAsString("KodyWalut_v1-0E.xsd"))
            lUrlResolver.UriSources.Add("KodyKrajow_v10-0E.xsd", CApp.GetResourceFileAsString("KodyKrajow_v10-0E.xsd"))

            Dim lXml01 As String = lXml
            ' The stylesheet is read from resources as text on every call.
            Dim lXsl01 As String = CApp.GetResourceFileAsString("Fa3.xsl")

            ' The resolver is passed into the transform so that the references registered above
            ' can be resolved.
            lHtmlPreview = lXsltTransformer.TransformFa3(lXml01, lXsl01, lUrlResolver)

        Catch ex As Exception
            ' Any failure while loading resources or transforming is reported with a fixed prefix
            ' followed by the exception message.
            Return New CRet(False, "Wystąpił problem podczas wizualizacji dokumentu. " & ex.Message)
        End Try
        ' Reached only when the transform finished and lHtmlPreview was set.
        Return New CRet
    End Function

End Class
