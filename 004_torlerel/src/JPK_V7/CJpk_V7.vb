Imports System.Data.SqlClient
Imports torlerel.PVXML
Imports torlerel.PVXsd

Namespace JPK_V7
''' <summary>
''' JPK_V7M or JPK_V7K document: the header and Podmiot1 are built in the constructor, and the
''' Ewidencja is built by FillEwidencja. Warnings are collected in CollWarningMessages for
''' GetCollInfoListItems.
''' </summary>
Public NotInheritable Class CJpk_V7
    Inherits CJpk_V7_Base

    'JPK_V7M (1)
    'JPK_V7K (1)

    'JPK_V7M, [NTS=http://crd.gov.pl/wzor/2020/05/08/9393/; PRF=tns]
    'JPK_V7K, [NTS=http://crd.gov.pl/wzor/2020/05/08/9394/; PRF=tns]

    Public Sub New(ByVal lStrKodSystemowy As String, ByVal lStrWersjaSchemy As String, ByVal lStrCelZlozenia As String, ByVal lStrKodUS As String, ByVal lRok As Integer, ByVal lMiesiac As Integer)
        ' Root element JPK in the tns namespace. The form variant (monthly or quarterly) is chosen
        ' by lStrKodSystemowy.
        MyBase.New("JPK", "tns")
        ' The etd namespace declaration is added for every system code and comes first among the
        ' root attributes, so both form variants carry it whatever lStrKodSystemowy holds.
        Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2020/03/11/eD/DefinicjeTypy/"))
        ' Any other system code adds no xmlns:tns declaration, even though the root and all
        ' children use the tns prefix.
        Select Case lStrKodSystemowy
            ' The match is against the whole system-code string, including the space and the
            ' parenthesised suffix, so a code without its suffix falls through to the path with no
            ' tns declaration.
            Case "JPK_V7M (1)"
                ' The monthly and quarterly codes differ here only in the tns namespace they
                ' declare. Nothing else in this class branches on the variant, though the code is
                ' also passed on to TNaglowek below.
                Attribs.Add(New CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2020/05/08/9393/"))
            Case "JPK_V7K (1)"
                ' This is the quarterly counterpart of the declaration above; neither
                ' FillEwidencja nor GetCollInfoListItems changes its output between the two
                ' variants.
                Attribs.Add(New CXmlElementAttrib("xmlns:tns", "http://crd.gov.pl/wzor/2020/05/08/9394/"))
        End Select
        ' The xsi declaration is added last and, like etd, for every variant.
        Attribs.Add(New CXmlElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance"))

        ' The header receives all six constructor arguments unchanged. It is added first, so it
        ' comes before Podmiot1 among the root's children.
        Elements.Add(New TNaglowek(lStrKodSystemowy, lStrWersjaSchemy, lStrCelZlozenia, lStrKodUS, lRok, lMiesiac))
        ' Podmiot1 is built without arguments, so none of the constructor parameters reach it. No
        ' Ewidencja is added here: FillEwidencja hands one back through its ByRef argument, and
        ' GetCollInfoListItems only sees it after it has been added to Elements under the name
        ' Ewidencja.
        Elements.Add(New JPK_V7_2.Podmiot1)
        ' A missing company e-mail only adds a warning; construction still completes.
        If Trim(MdlMain.ObjApp.Config.FirmaEMail) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak adresu e-mail! (Ustawienia -> Konfiguracja programu)"))
    End Sub

    ''' <summary>
    ''' Replaces lObjEwidencja with a new element, so anything the caller passed in is discarded.
    ''' Sales rows come from Sprzedaz documents and purchase rows from Zakup and Inne documents,
    ''' each followed by its control element. Only fields with nonzero amounts are written.
    ''' </summary>
    Public Overrides Function FillEwidencja(ByRef lObjEwidencja As CBaseXmlElement, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres) As CRet
        ' bRet starts as a new CRet but is overwritten by the sales fetch before it is first read.
        ' After the purchase fetch it holds that second result, and the sales result survives only
        ' in bRetSprzedaz.
        Dim bRet As New CRet
        ' A new element is assigned to objElem for every accepted row. Reusing the variable after
        ' a row is appended therefore does not alter rows already in Ewidencja.
        Dim objElem As CBaseXmlElement
        ' Both fetches fill a DataTable of which only column 0 is read. That value is converted
        ' with CInt and taken as the Id of the VAT document to load.
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim objDokumentVat As CDokumentVat = Nothing

        ' i is the row counter for both sections. It numbers the rows inside the current loop and
        ' is then copied into that section's control element as its row count.
        Dim i As Integer = 0

        ' Pole_80_00 first collects the output tax that goes into SprzedazCtrl. After a reset it
        ' collects the input tax that goes into ZakupCtrl.
        Dim Pole_80_00 As Decimal = 0 'Nalezny_VAT_Razem 

        Dim Pole_K_43_Razem As Decimal = 0

        ' Holds the counterparty NIP of the current row with spaces and hyphens removed. It is
        ' overwritten for every row in both loops and is also what the blank-NIP warning tests.
        Dim sNrKontrahenta As String = ""
        ' Every element created in this method uses this prefix, which matches the tns prefix
        ' given to the root element in the constructor.
        Dim objPrefixNameSpace As String = "tns"

        'Sprzedaz wiersze
        'Sprzedaż ewidencja
        lObjEwidencja = New CBaseXmlElement("Ewidencja", objPrefixNameSpace)

        ' The counter and the total are set to 0 here as well as at their declarations, so the
        ' sales section always starts counting and totalling from zero.
        i = 0
        Pole_80_00 = 0 'Nalezny_VAT_Razem 
        ' Both document kinds passed are Sprzedaz, so this fetch covers only sales documents for
        ' the range from lObjOkresOd to lObjOkresDo. The same two period objects are passed to
        ' every amount call below, so each amount is limited to that range.
        bRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Sprzedaz, dt)
        ' On a failed fetch or an empty table, no rows are written. SprzedazCtrl is still added
        ' below with a count of 0 and a total of 0.
        If bRet.BResult AndAlso dt.Rows.Count > 0 Then
            ' The loop reuses the method-level dr. Rows are handled in the order the table returns
            ' them, and that order fixes LpSprzedazy.
            For Each dr In dt.Rows
                ' Each document is loaded on its own from its Id. CInt raises an exception for a
                ' DBNull or non-numeric value in column 0, and the method then ends before any
                ' control element is added.
                objDokumentVat = New CDokumentVat(CInt(dr.Item(0)))
                ' A document whose Id is 0 or less is skipped and does not use a number. This
                ' keeps LpSprzedazy consecutive and makes i equal to the number of rows written.
                If objDokumentVat.Id > 0 Then

                    i += 1
                    ' Children are appended in the order of the statements below, so the order of
                    ' these lines is the order of elements inside each SprzedazWiersz. Moving a
                    ' line moves its element in the output.
                    objElem = New CBaseXmlElement("SprzedazWiersz", objPrefixNameSpace)
                    ' i is incremented before this line, so numbering starts at 1.
                    objElem.AppendChild(New CXmlElementInt("LpSprzedazy", objPrefixNameSpace)).Value = i
                    ' The country code is trimmed and upper-cased. It is omitted entirely when
                    ' blank.
                    If Trim(objDokumentVat.PozycjaSlownika.KodTIN) <> "" Then objElem.AppendChild(New CXmlElementString("KodKrajuNadaniaTIN", objPrefixNameSpace)).Value = UCase(Trim(objDokumentVat.PozycjaSlownika.KodTIN))
                    ' Spaces and hyphens are stripped from the NIP, e.g. "123-456 78 90" becomes
                    ' "1234567890". Other characters are kept as they are.
                    sNrKontrahenta = objDokumentVat.PozycjaSlownika.Nip.Replace(" ", "")
                    ' String.Replace removes every occurrence, so all hyphens are dropped, not
                    ' only the first.
                    sNrKontrahenta = sNrKontrahenta.Replace("-", "")
                    objElem.AppendChild(New CXmlElementString("NrKontrahenta", objPrefixNameSpace)).Value = sNrKontrahenta
                    ' A blank NIP still writes an empty NrKontrahenta element. It only adds a
                    ' warning naming the counterparty.
                    If Trim(sNrKontrahenta) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & objDokumentVat.PozycjaSlownika.Nazwa))
                    ' The counterparty name is written as stored, without trimming. The same value
                    ' is also used in the blank-NIP warning above.
                    objElem.AppendChild(New CXmlElementString("NazwaKontrahenta", objPrefixNameSpace)).Value = objDokumentVat.PozycjaSlownika.Nazwa
                    ' The document number is written untrimmed as DowodSprzedazy.
                    objElem.AppendChild(New CXmlElementString("DowodSprzedazy", objPrefixNameSpace)).Value = objDokumentVat.NrDokumentu
                    ' DataWystawienia is written for every row. Only DataSprzedazy, just below,
                    ' depends on a date comparison.
                    objElem.AppendChild(New CXmlElementDate("DataWystawienia", objPrefixNameSpace)).Value = objDokumentVat.DataDokumentu
                    ' Only the date parts are compared, so differing times on the same day do not
                    ' add DataSprzedazy.
                    If objDokumentVat.DataZdarzenia.Date <> objDokumentVat.DataDokumentu.Date Then objElem.AppendChild(New CXmlElementDate("DataSprzedazy", objPrefixNameSpace)).Value = objDokumentVat.DataZdarzenia

                    'TypDokumentu  
                    If Trim(objDokumentVat.PolaJpkDokSprz.TypDokumentu) <> "" Then objElem.AppendChild(New CXmlElementString("TypDokumentu", objPrefixNameSpace)).Value = objDokumentVat.PolaJpkDokSprz.TypDokumentu

                    'GTU_01  
                    If objDokumentVat.PolaJpkDokSprz.GTU_01 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_01", objPrefixNameSpace)).Value = 1

                    'GTU_02  
                    If objDokumentVat.PolaJpkDokSprz.GTU_02 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_02", objPrefixNameSpace)).Value = 1

                    'GTU_03  
                    If objDokumentVat.PolaJpkDokSprz.GTU_03 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_03", objPrefixNameSpace)).Value = 1

                    'GTU_04  
                    If objDokumentVat.PolaJpkDokSprz.GTU_04 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_04", objPrefixNameSpace)).Value = 1

                    'GTU_05  
                    If objDokumentVat.PolaJpkDokSprz.GTU_05 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_05", objPrefixNameSpace)).Value = 1

                    'GTU_06  
                    If objDokumentVat.PolaJpkDokSprz.GTU_06 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_06", objPrefixNameSpace)).Value = 1

                    'GTU_07  
                    If objDokumentVat.PolaJpkDokSprz.GTU_07 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_07", objPrefixNameSpace)).Value = 1

                    'GTU_08  
                    If objDokumentVat.PolaJpkDokSprz.GTU_08 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_08", objPrefixNameSpace)).Value = 1

                    'GTU_09  
                    If objDokumentVat.PolaJpkDokSprz.GTU_09 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_09", objPrefixNameSpace)).Value = 1

                    'GTU_10  
                    If objDokumentVat.PolaJpkDokSprz.GTU_10 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_10", objPrefixNameSpace)).Value = 1

                    'GTU_11  
                    If objDokumentVat.PolaJpkDokSprz.GTU_11 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_11", objPrefixNameSpace)).Value = 1

                    'GTU_12  
                    If objDokumentVat.PolaJpkDokSprz.GTU_12 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_12", objPrefixNameSpace)).Value = 1

                    'GTU_13  
                    If objDokumentVat.PolaJpkDokSprz.GTU_13 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("GTU_13", objPrefixNameSpace)).Value = 1

                    'SW
                    If objDokumentVat.PolaJpkDokSprz.SW = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("SW", objPrefixNameSpace)).Value = 1

                    'EE
                    If objDokumentVat.PolaJpkDokSprz.EE = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("EE", objPrefixNameSpace)).Value = 1

                    'TP  
                    If objDokumentVat.PolaJpkDokSprz.TP = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("TP", objPrefixNameSpace)).Value = 1

                    'TT_WNT
                    If objDokumentVat.PolaJpkDokSprz.TT_WNT = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("TT_WNT", objPrefixNameSpace)).Value = 1

                    'TT_D
                    If objDokumentVat.PolaJpkDokSprz.TT_D = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("TT_D", objPrefixNameSpace)).Value = 1

                    'MR_T
                    If objDokumentVat.PolaJpkDokSprz.MR_T = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("MR_T", objPrefixNameSpace)).Value = 1

                    'MR_UZ
                    If objDokumentVat.PolaJpkDokSprz.MR_UZ = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("MR_UZ", objPrefixNameSpace)).Value = 1

                    'I_42
                    If objDokumentVat.PolaJpkDokSprz.I_42 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("I_42", objPrefixNameSpace)).Value = 1

                    'I_63
                    If objDokumentVat.PolaJpkDokSprz.I_63 = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("I_63", objPrefixNameSpace)).Value = 1

                    'B_SPV
                    If objDokumentVat.PolaJpkDokSprz.B_SPV = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("B_SPV", objPrefixNameSpace)).Value = 1

                    'B_SPV_DOSTAWA
                    If objDokumentVat.PolaJpkDokSprz.B_SPV_DOSTAWA = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("B_SPV_DOSTAWA", objPrefixNameSpace)).Value = 1

                    'MPP
                    If objDokumentVat.MPP = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("MPP", objPrefixNameSpace)).Value = 1

                    'KorektaPodstawyOpodt
                    If objDokumentVat.PolaJpkDokSprz.KorektaPodstawyOpodt = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("KorektaPodstawyOpodt", objPrefixNameSpace)).Value = 1

                    ' dc is a scratch sum reused for K_10, K_11 and K_13. It is assigned a new
                    ' value before each test, so nothing carries over from one field or from the
                    ' previous row.
                    Dim dc As Decimal
                    ' K_10 takes the net of domestic sales with the exempt PTU type. It is a
                    ' net-only field with no VAT partner and does not enter PodatekNalezny.
                    dc = objDokumentVat.WrNettoTypVatTypPtu(CTypVat.eTypPod.SprzedazTowUslKraj, CStawkaVat.eTypPtu.Zwolnione, lObjOkresOd, lObjOkresDo)
                    ' Like every amount field in this loop, K_10 is left out when its sum is
                    ' exactly 0. That includes the case where positive and negative parts cancel
                    ' out.
                    If dc <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_10", objPrefixNameSpace)).Value = dc

                    Dim dc2 As Decimal
                    Dim dc3 As Decimal
                    ' dc2 is the net of sales of goods and services abroad. It goes into K_11
                    ' only.
                    dc2 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslZagranica, lObjOkresOd, lObjOkresDo)
                    ' dc3 is the net for the SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4 type. It
                    ' feeds both K_11 and K_12.
                    dc3 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTowWTymArt100Ust1Pkt4, lObjOkresOd, lObjOkresDo)
                    ' K_11 includes the K_12 amount, so dc3 is reported in both fields. Example:
                    ' dc2 = 1000.00 and dc3 = 200.00 give K_11 = 1200.00 and K_12 = 200.00.
                    dc = dc2 + dc3
                    ' K_11 is written without K_12 when dc3 is 0. K_12 appears without K_11 only
                    ' when dc2 and dc3 cancel to 0, for example dc2 = -200.00 and dc3 = 200.00.
                    If dc <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_11", objPrefixNameSpace)).Value = dc

                    ' K_12 is appended directly after K_11, so it follows K_11 inside the row
                    ' whenever both are present.
                    If dc3 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_12", objPrefixNameSpace)).Value = dc3

                    Dim dc4 As Decimal
                    Dim dc5 As Decimal
                    ' dc4 is the net of domestic taxed sales at rate 0.
                    dc4 = objDokumentVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' dc5 is the rate 0 net for the SprzedazTowArt129 type, and it feeds both K_13
                    ' and K_14.
                    dc5 = objDokumentVat.WrNettoStawkaTypPtuTypVat(0, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowArt129, lObjOkresOd, lObjOkresDo)
                    ' K_13 includes the K_14 amount in the same way. Example: dc4 = 500.00 and dc5
                    ' = 300.00 give K_13 = 800.00 and K_14 = 300.00.
                    dc = dc4 + dc5
                    ' As with K_11 and K_12, K_14 can appear without K_13 only when dc4 and dc5
                    ' cancel each other out.
                    If dc <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_13", objPrefixNameSpace)).Value = dc

                    If dc5 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_14", objPrefixNameSpace)).Value = dc5

                    Dim dc6 As Decimal
                    Dim dc7 As Decimal
                    ' dc6 starts with the rate 5 domestic net, and the correction net is added on
                    ' the next call.
                    dc6 = objDokumentVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' The 5 rate also adds art. 89a correction amounts, so K_15 and K_16 hold both
                    ' domestic sales and corrections at that rate.
                    dc6 += objDokumentVat.WrNettoStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                    ' The VAT field K_16 is written only when the net sum K_15 is nonzero. A
                    ' document with zero net and nonzero VAT at this rate produces neither field
                    ' and adds nothing to PodatekNalezny. The same pairing applies to K_17/K_18,
                    ' K_19/K_20 and K_23 through K_32.
                    If dc6 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_15", objPrefixNameSpace)).Value = dc6

                        ' The VAT side mirrors the net side: the same rate 5 and the same two
                        ' types are summed. It is only evaluated once K_15 is known to be nonzero.
                        dc7 = objDokumentVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        dc7 += objDokumentVat.WrVatStawkaTypPtuTypVat(5, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                        ' K_16 is written even when its VAT sum is 0, as long as K_15 is nonzero.
                        ' It is then read into the sales tax total as 0.
                        objElem.AppendChild(New CXmlElementDecimal("K_16", objPrefixNameSpace)).Value = dc7
                    End If

                    Dim dc8 As Decimal
                    Dim dc9 As Decimal
                    ' Rates 7 and 8 are merged into the single K_17/K_18 pair. Domestic sales and
                    ' the art. 89a corrections are both included. Example: 100.00 at 7 plus 200.00
                    ' at 8 gives K_17 = 300.00.
                    dc8 = objDokumentVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Each of the four calls asks for one rate and one type. Their order does not
                    ' matter for the sum, but it is kept the same in the VAT block below.
                    dc8 += objDokumentVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    dc8 += objDokumentVat.WrNettoStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                    dc8 += objDokumentVat.WrNettoStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                    If dc8 <> 0 Then
                        ' K_17 holds the combined net of all four calls above. No field separates
                        ' rate 7 from rate 8.
                        objElem.AppendChild(New CXmlElementDecimal("K_17", objPrefixNameSpace)).Value = dc8

                        ' dc9 uses the same four rate and type combinations as dc8, so the VAT in
                        ' K_18 covers the same rates and types as the net in K_17.
                        dc9 = objDokumentVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        dc9 += objDokumentVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        dc9 += objDokumentVat.WrVatStawkaTypPtuTypVat(7, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                        dc9 += objDokumentVat.WrVatStawkaTypPtuTypVat(8, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                        ' Like K_16, K_18 is written whenever K_17 is, even if the VAT sum is 0.
                        objElem.AppendChild(New CXmlElementDecimal("K_18", objPrefixNameSpace)).Value = dc9
                    End If

                    Dim dc10 As Decimal
                    Dim dc11 As Decimal
                    ' Rates 22 and 23 are merged into K_19/K_20 in the same way as 7 and 8 above.
                    dc10 = objDokumentVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    ' Example: 1000.00 domestic at 23 plus a -100.00 correction at 23 gives dc10 =
                    ' 900.00, so K_19 = 900.00.
                    dc10 += objDokumentVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                    dc10 += objDokumentVat.WrNettoStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                    dc10 += objDokumentVat.WrNettoStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                    If dc10 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_19", objPrefixNameSpace)).Value = dc10

                        ' dc11 sums VAT over the same four combinations as dc10, in the same
                        ' order.
                        dc11 = objDokumentVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        dc11 += objDokumentVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKraj, lObjOkresOd, lObjOkresDo)
                        dc11 += objDokumentVat.WrVatStawkaTypPtuTypVat(22, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                        dc11 += objDokumentVat.WrVatStawkaTypPtuTypVat(23, CStawkaVat.eTypPtu.Opodatkowane, CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1_Ust4, lObjOkresOd, lObjOkresDo)
                        ' K_20 is one of the fields read back into PodatekNalezny below, unless
                        ' the row is FP.
                        objElem.AppendChild(New CXmlElementDecimal("K_20", objPrefixNameSpace)).Value = dc11
                    End If

                    Dim dc12 As Decimal
                    ' K_21 is a net-only field for the SprzedazWewWspolnotDostTow type. It has no
                    ' VAT partner and does not enter PodatekNalezny.
                    dc12 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotDostTow, lObjOkresOd, lObjOkresDo)
                    If dc12 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_21", objPrefixNameSpace)).Value = dc12

                    Dim dc13 As Decimal
                    ' K_22 is the net of export sales. Like K_21, it is net-only and stays out of
                    ' the tax total.
                    dc13 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazEksport, lObjOkresOd, lObjOkresDo)
                    If dc13 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_22", objPrefixNameSpace)).Value = dc13

                    Dim dc14 As Decimal
                    Dim dc15 As Decimal
                    ' K_23 and K_24 use the type-level WrNettoTypVat and WrVatTypVat calls, with
                    ' no rate or PTU filter, unlike K_10 and K_13 to K_20.
                    dc14 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                    If dc14 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_23", objPrefixNameSpace)).Value = dc14

                        ' K_24 is computed only when K_23 is nonzero, so VAT for this type with a
                        ' zero net amount is not reported.
                        dc15 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewWspolnotNabycie, lObjOkresOd, lObjOkresDo)
                        objElem.AppendChild(New CXmlElementDecimal("K_24", objPrefixNameSpace)).Value = dc15
                    End If

                    Dim dc16 As Decimal
                    Dim dc17 As Decimal
                    ' K_25 and K_26 follow the K_23/K_24 rule for the SprzedazImportTowArt33a
                    ' type: the VAT is computed and written only when the net is nonzero.
                    dc16 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                    If dc16 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_25", objPrefixNameSpace)).Value = dc16

                        dc17 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportTowArt33a, lObjOkresOd, lObjOkresDo)
                        ' K_26 is written even when its VAT is 0, provided K_25 was written.
                        objElem.AppendChild(New CXmlElementDecimal("K_26", objPrefixNameSpace)).Value = dc17
                    End If

                    Dim dc18 As Decimal
                    Dim dc19 As Decimal
                    ' K_27 and K_28 repeat the same net-then-VAT pattern for the
                    ' SprzedazImportUslZWylArt28b type.
                    dc18 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                    If dc18 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_27", objPrefixNameSpace)).Value = dc18

                        dc19 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslZWylArt28b, lObjOkresOd, lObjOkresDo)
                        ' K_28 is written even when 0, provided K_27 was written, and it counts
                        ' toward PodatekNalezny.
                        objElem.AppendChild(New CXmlElementDecimal("K_28", objPrefixNameSpace)).Value = dc19
                    End If

                    Dim dc20 As Decimal
                    Dim dc21 As Decimal
                    ' K_29 and K_30 repeat the pattern for the SprzedazImportUslArt28b type.
                    dc20 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                    If dc20 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_29", objPrefixNameSpace)).Value = dc20

                        dc21 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazImportUslArt28b, lObjOkresOd, lObjOkresDo)
                        objElem.AppendChild(New CXmlElementDecimal("K_30", objPrefixNameSpace)).Value = dc21
                    End If

                    Dim dc22 As Decimal
                    Dim dc23 As Decimal
                    ' K_31 and K_32 repeat the pattern for the SprzedazArt17Ust1Pkt5Nab type.
                    dc22 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                    If dc22 <> 0 Then
                        objElem.AppendChild(New CXmlElementDecimal("K_31", objPrefixNameSpace)).Value = dc22

                        dc23 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazArt17Ust1Pkt5Nab, lObjOkresOd, lObjOkresDo)
                        ' K_32 is the last VAT field that only exists through its net partner.
                        ' From K_33 onward, VAT fields stand alone.
                        objElem.AppendChild(New CXmlElementDecimal("K_32", objPrefixNameSpace)).Value = dc23
                    End If

                    Dim dc24 As Decimal
                    ' K_33 to K_36 carry only a VAT amount, with no paired net field.
                    dc24 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazSpisZNaturyArt14Ust5, lObjOkresOd, lObjOkresDo)
                    ' K_33 is written whenever its VAT is nonzero, with no net condition. For
                    ' non-FP rows it is added to PodatekNalezny.
                    If dc24 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_33", objPrefixNameSpace)).Value = dc24

                    Dim dc25 As Decimal
                    ' K_34 follows K_33: VAT only, written when nonzero, and added to the tax
                    ' total.
                    dc25 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazZwrotOdlZwrKwotyKasRejArt111Ust6, lObjOkresOd, lObjOkresDo)
                    If dc25 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_34", objPrefixNameSpace)).Value = dc25

                    Dim dc26 As Decimal
                    ' K_35 is VAT only and is the first of the two fields subtracted from
                    ' PodatekNalezny.
                    dc26 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabSrTranspArt103Ust3_Ust4, lObjOkresOd, lObjOkresDo)
                    If dc26 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_35", objPrefixNameSpace)).Value = dc26

                    Dim dc27 As Decimal
                    ' K_36 is VAT only and, like K_35, is subtracted from the tax total rather
                    ' than added.
                    dc27 = objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazWewnWspNabTowArt103Ust5aa, lObjOkresOd, lObjOkresDo)
                    If dc27 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_36", objPrefixNameSpace)).Value = dc27

                    Dim dc28 As Decimal
                    ' SprzedazVAT_Marza is the WrNettoTypVat value plus the VAT for the margin type, not
                    ' either amount alone. Example: 1000.00 + 230.00 = 1230.00.
                    dc28 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)
                    ' Only the net and VAT calls for this single margin type are combined here. No
                    ' rate filter is applied.
                    dc28 += objDokumentVat.WrVatTypVat(CTypVat.eTypPod.SprzedazTowUslMarzaArt119_Art120, lObjOkresOd, lObjOkresDo)
                    ' SprzedazVAT_Marza is not among the fields read into PodatekNalezny below.
                    If dc28 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("SprzedazVAT_Marza", objPrefixNameSpace)).Value = dc28


                    ' sTypDok keeps its empty default unless the row carries a TypDokumentu
                    ' element.
                    Dim sTypDok As String = ""
                    ' Looking up a child by name gives Nothing when it was not appended;
                    ' TypDokumentu is absent when its source value is blank.
                    If Not IsNothing(objElem("TypDokumentu")) Then sTypDok = objElem("TypDokumentu").Value
                    ' FP documents still get a full row with all K_ fields, but their output tax
                    ' is left out of PodatekNalezny. A row with no TypDokumentu counts as not FP,
                    ' because sTypDok stays empty.
                    If sTypDok <> "FP" Then
                        ' The control total is read back from the elements just written, not from
                        ' the local variables. A field adds to the total only if it was appended.
                        ' For example, K_16 exists only when K_15 is nonzero.
                        If Not IsNothing(objElem("K_16")) Then Pole_80_00 += CType(objElem("K_16"), CXmlElementDecimal).Value
                        ' Each present field is cast to CXmlElementDecimal to read its Decimal
                        ' Value. The cast holds because every K_ field in this loop was appended
                        ' as that type.
                        If Not IsNothing(objElem("K_18")) Then Pole_80_00 += CType(objElem("K_18"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_20")) Then Pole_80_00 += CType(objElem("K_20"), CXmlElementDecimal).Value
                        ' K_24, K_26, K_28, K_30 and K_32 exist only when their net partners were
                        ' nonzero, so that rule carries into the total as well.
                        If Not IsNothing(objElem("K_24")) Then Pole_80_00 += CType(objElem("K_24"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_26")) Then Pole_80_00 += CType(objElem("K_26"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_28")) Then Pole_80_00 += CType(objElem("K_28"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_30")) Then Pole_80_00 += CType(objElem("K_30"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_32")) Then Pole_80_00 += CType(objElem("K_32"), CXmlElementDecimal).Value
                        ' K_33 and K_34 are added in the same way as the paired VAT fields above.
                        If Not IsNothing(objElem("K_33")) Then Pole_80_00 += CType(objElem("K_33"), CXmlElementDecimal).Value
                        If Not IsNothing(objElem("K_34")) Then Pole_80_00 += CType(objElem("K_34"), CXmlElementDecimal).Value
                        ' K_35 and K_36 are subtracted from the output tax total; every other
                        ' field in this block is added. Example: K_20 = 230.00 and K_35 = 50.00
                        ' give a contribution of 180.00.
                        If Not IsNothing(objElem("K_35")) Then Pole_80_00 -= CType(objElem("K_35"), CXmlElementDecimal).Value
                        ' Worked total for one non-FP row: K_16 = 50.00, K_20 = 230.00 and K_36 =
                        ' 30.00 add 50.00 + 230.00 - 30.00 = 250.00 to Pole_80_00.
                        If Not IsNothing(objElem("K_36")) Then Pole_80_00 -= CType(objElem("K_36"), CXmlElementDecimal).Value
                    End If

                    ' The row is appended only after the control total has been updated from it.
                    lObjEwidencja.AppendChild(objElem)
                End If

            Next
        End If
        ' The control element is appended after all sales rows. Ewidencja therefore holds, in this
        ' order: sales rows, SprzedazCtrl, purchase rows, ZakupCtrl.
        lObjEwidencja.Elements.Add(New JPK_V7_2.SprzedazCtrl)
        ' i counts only the rows appended above, so LiczbaWierszySprzedazy matches the number of
        ' SprzedazWiersz elements.
        lObjEwidencja("SprzedazCtrl")("LiczbaWierszySprzedazy").Value = i
        ' The total is the running sum over all appended non-FP rows. With no rows it stays 0, as
        ' does the row count above.
        lObjEwidencja("SprzedazCtrl")("PodatekNalezny").Value = Pole_80_00


        'Zakup wiersze
        i = 0
        ' The row counter and the running total are reset so the purchase section is numbered from
        ' 1 and totalled on its own.
        Pole_80_00 = 0

        ' A fresh table keeps the sales rows from being read again in the purchase loop.
        dt = New DataTable
        ' The second kind is Inne rather than Zakup; K_44 to K_47 below read InneKorPodNal types
        ' from these documents. The sales fetch result is kept, so a failed sales fetch is
        ' returned even when this second fetch succeeds.
        Dim bRetSprzedaz As CRet = bRet
        ' Zakup and Inne documents are fetched together into the fresh table over the same period.
        ' bRet now holds only the result of this fetch.
        bRet = CRejestrVat.FillDTDokumentyVat(MdlMain.ObjApp.Db, lObjOkresOd, lObjOkresDo, CRejestrVat.eRodzajVat.Zakup, CRejestrVat.eRodzajVat.Inne, dt)
        ' As in the sales section, a failed or empty fetch writes no purchase rows, but ZakupCtrl
        ' is still added below.
        If bRet.BResult AndAlso dt.Rows.Count > 0 Then
            For Each dr In dt.Rows
                ' Each purchase document is loaded from the Id in column 0, exactly as in the
                ' sales loop, with the same CInt behaviour.
                objDokumentVat = New CDokumentVat(CInt(dr.Item(0)))
                ' Documents whose Id is 0 or less are skipped without using a number. LpZakupu
                ' therefore stays consecutive, and i ends as the purchase row count.
                If objDokumentVat.Id > 0 Then

                    i += 1
                    ' The purchase row is built in statement order, like SprzedazWiersz, so the
                    ' order of the lines below is the order of its children.
                    objElem = New CBaseXmlElement("ZakupWiersz", objPrefixNameSpace)
                    ' Numbering restarts at 1 because i was reset before this loop.
                    objElem.AppendChild(New CXmlElementInt("LpZakupu", objPrefixNameSpace)).Value = i
                    ' The country code is trimmed and upper-cased, and left out when blank, as in
                    ' the sales rows.
                    If Trim(objDokumentVat.PozycjaSlownika.KodTIN) <> "" Then objElem.AppendChild(New CXmlElementString("KodKrajuNadaniaTIN", objPrefixNameSpace)).Value = UCase(Trim(objDokumentVat.PozycjaSlownika.KodTIN))
                    sNrKontrahenta = objDokumentVat.PozycjaSlownika.Nip.Replace(" ", "")
                    sNrKontrahenta = sNrKontrahenta.Replace("-", "")
                    ' The cleaned NIP is written as NrDostawcy, the purchase counterpart of
                    ' NrKontrahenta, using the same space and hyphen removal.
                    objElem.AppendChild(New CXmlElementString("NrDostawcy", objPrefixNameSpace)).Value = sNrKontrahenta
                    ' As in the sales loop, an empty NIP still produces an NrDostawcy element and
                    ' only raises a warning.
                    If Trim(sNrKontrahenta) = "" Then CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Niewłaściwy numer NIP: " & objDokumentVat.PozycjaSlownika.Nazwa))
                    ' The supplier name is written as stored, without trimming.
                    objElem.AppendChild(New CXmlElementString("NazwaDostawcy", objPrefixNameSpace)).Value = objDokumentVat.PozycjaSlownika.Nazwa
                    objElem.AppendChild(New CXmlElementString("DowodZakupu", objPrefixNameSpace)).Value = objDokumentVat.NrDokumentu
                    ' DataZakupu always takes the document date. DataWplywu, below, takes the
                    ' event date and only when the day differs.
                    objElem.AppendChild(New CXmlElementDate("DataZakupu", objPrefixNameSpace)).Value = objDokumentVat.DataDokumentu
                    ' DataWplywu is added only when the event date falls on a different day from
                    ' the document date.
                    If objDokumentVat.DataZdarzenia.Date <> objDokumentVat.DataDokumentu.Date Then objElem.AppendChild(New CXmlElementDate("DataWplywu", objPrefixNameSpace)).Value = objDokumentVat.DataZdarzenia

                    'DokumentZakupu
                    If Trim(objDokumentVat.PolaJpkDokZak.DokumentZakupu) <> "" Then objElem.AppendChild(New CXmlElementString("DokumentZakupu", objPrefixNameSpace)).Value = Trim(UCase(objDokumentVat.PolaJpkDokZak.DokumentZakupu))

                    'MPP
                    If objDokumentVat.MPP = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("MPP", objPrefixNameSpace)).Value = 1

                    ' IMP comes from the purchase-specific fields. MPP, above, comes from the
                    ' document itself, as in the sales row.
                    If objDokumentVat.PolaJpkDokZak.IMP = CApp.YesNo.Yes Then objElem.AppendChild(New CXmlElementInt("IMP", objPrefixNameSpace)).Value = 1

                    'K_40 + K_41
                    Dim K_40 As Decimal
                    Dim K_41 As Decimal
                    ' K_40 uses the deductible (DoOdl) net for the three ZakupSrTrw types.
                    ' Example: 1000.00 + 0 + 500.00 gives K_40 = 1500.00.
                    K_40 = objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    K_40 += objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    K_40 += objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    ' K_41 sums the deductible VAT for the same three types, in the same order as
                    ' K_40.
                    K_41 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    K_41 += objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    K_41 += objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupSrTrwZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    ' K_40 and K_41 are written together whenever either one is nonzero, so one of
                    ' them may be written as 0.
                    If K_40 <> 0 Or K_41 <> 0 Then
                        ' Example: K_40 = 0 and K_41 = 115.00 still writes both fields, with K_40
                        ' as 0.00.
                        objElem.AppendChild(New CXmlElementDecimal("K_40", objPrefixNameSpace)).Value = K_40
                        objElem.AppendChild(New CXmlElementDecimal("K_41", objPrefixNameSpace)).Value = K_41
                    End If

                    'K_42 + K_43
                    Dim K_42 As Decimal
                    Dim K_43 As Decimal
                    ' K_42 and K_43 use the same three-way deductible split, applied to the three
                    ' ZakupZwZeSprz types.
                    K_42 = objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    K_42 += objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    K_42 += objDokumentVat.WrNettoDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    ' K_43 sums deductible VAT for the same three types as K_42.
                    K_43 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzOp, lObjOkresOd, lObjOkresDo)
                    K_43 += objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZwIOp, lObjOkresOd, lObjOkresDo)
                    K_43 += objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.ZakupZwZeSprzZw, lObjOkresOd, lObjOkresDo)
                    ' K_42 and K_43 follow the same pairing rule as K_40/K_41.
                    If K_42 <> 0 Or K_43 <> 0 Then
                        ' Example: K_42 = 800.00 and K_43 = 0 writes both fields, and 0 is added
                        ' to the input tax for K_43.
                        objElem.AppendChild(New CXmlElementDecimal("K_42", objPrefixNameSpace)).Value = K_42
                        objElem.AppendChild(New CXmlElementDecimal("K_43", objPrefixNameSpace)).Value = K_43
                    End If

                    Dim K_44 As Decimal
                    ' K_44 to K_47 are VAT-only fields read with WrVatDoOdlTypVat from the
                    ' InneKorPodNal types. Each is written only when nonzero.
                    K_44 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_NabSrTrw, lObjOkresOd, lObjOkresDo)
                    If K_44 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_44", objPrefixNameSpace)).Value = K_44

                    Dim K_45 As Decimal
                    ' K_45 follows K_44 for the InneKorPodNal_PozNab type.
                    K_45 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_PozNab, lObjOkresOd, lObjOkresDo)
                    If K_45 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_45", objPrefixNameSpace)).Value = K_45

                    Dim K_46 As Decimal
                    ' K_46 follows the same rule for the InneKorPodNal_Art89b_Ust1 type.
                    K_46 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust1, lObjOkresOd, lObjOkresDo)
                    If K_46 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_46", objPrefixNameSpace)).Value = K_46

                    Dim K_47 As Decimal
                    ' K_47 follows the same rule for the InneKorPodNal_Art89b_Ust4 type.
                    K_47 = objDokumentVat.WrVatDoOdlTypVat(CTypVat.eTypPod.InneKorPodNal_Art89b_Ust4, lObjOkresOd, lObjOkresDo)
                    If K_47 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("K_47", objPrefixNameSpace)).Value = K_47

                    Dim K_48 As Decimal
                    ' ZakupVAT_Marza is built like SprzedazVAT_Marza: the WrNettoTypVat value plus the VAT
                    ' for the margin type. It is not added to PodatekNaliczony.
                    K_48 = objDokumentVat.WrNettoTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)
                    K_48 += objDokumentVat.WrVatTypVat(CTypVat.eTypPod.ZakupTowUslMarzaArt120, lObjOkresOd, lObjOkresDo)
                    If K_48 <> 0 Then objElem.AppendChild(New CXmlElementDecimal("ZakupVAT_Marza", objPrefixNameSpace)).Value = K_48

                    ' Pole_80_00 is reused here for input tax (PodatekNaliczony) after being reset
                    ' above. Unlike the sales total, there is no FP exclusion and nothing is
                    ' subtracted.
                    If Not IsNothing(objElem("K_41")) Then Pole_80_00 += CType(objElem("K_41"), CXmlElementDecimal).Value
                    If Not IsNothing(objElem("K_43")) Then Pole_80_00 += CType(objElem("K_43"), CXmlElementDecimal).Value
                    ' K_44 to K_47 are added exactly as stored, so they reduce the total only when
                    ' their values are negative.
                    If Not IsNothing(objElem("K_44")) Then Pole_80_00 += CType(objElem("K_44"), CXmlElementDecimal).Value
                    If Not IsNothing(objElem("K_45")) Then Pole_80_00 += CType(objElem("K_45"), CXmlElementDecimal).Value
                    If Not IsNothing(objElem("K_46")) Then Pole_80_00 += CType(objElem("K_46"), CXmlElementDecimal).Value
                    If Not IsNothing(objElem("K_47")) Then Pole_80_00 += CType(objElem("K_47"), CXmlElementDecimal).Value

                    ' The row is appended after its amounts have been added to the input tax
                    ' total, as in the sales loop.
                    lObjEwidencja.AppendChild(objElem)
                End If

            Next
        End If
        ' ZakupCtrl is added even when no purchase rows were written, with a count of 0 and a
        ' total of 0.
        lObjEwidencja.Elements.Add(New JPK_V7_2.ZakupCtrl)
        ' i equals the number of ZakupWiersz rows appended, because skipped documents did not
        ' increment it.
        lObjEwidencja("ZakupCtrl")("LiczbaWierszyZakupow").Value = i
        ' Pole_80_00 holds only the purchase total here, because it was reset after SprzedazCtrl
        ' was filled.
        lObjEwidencja("ZakupCtrl")("PodatekNaliczony").Value = Pole_80_00

        ' A failed sales fetch is returned first. Otherwise the purchase result is returned, so
        ' the method reports success only when both fetches succeeded. On either return,
        ' lObjEwidencja already holds both control elements.
        If Not bRetSprzedaz.BResult Then Return bRetSprzedaz
        Return bRet
    End Function

    ''' <summary>
    ''' Builds the review list for the user: stored warnings first, then flags found in the
    ''' Ewidencja, per-field sums and control values. Without an Ewidencja, only the warnings and
    ''' one notice are returned.
    ''' </summary>
    Public Overrides Function GetCollInfoListItems() As Collection
        ' Items are appended in display order. The sequence of Add calls below is the order the
        ' list presents.
        Dim collItems As New Collection
        Dim objEwidencja As CBaseXmlElement = Nothing

        ' Copies are added, so the returned list can be changed without affecting
        ' CollWarningMessages.
        For Each li As CInfoListItem In CollWarningMessages
            ' Only Type and Opis are copied into each new item.
            collItems.Add(New CInfoListItem(li.Type, li.Opis))
        Next

        'Deklaracja
        If Elements.Exist("Deklaracja") Then

        End If

        'Ewidencja
        If Elements.Exist("Ewidencja") Then
            ' The Ewidencja is read from this object's own children, not from the element
            ' FillEwidencja returned, so it must have been added to Elements first.
            objEwidencja = Me("Ewidencja")

            ' Each check adds at most one line for the whole Ewidencja, however many rows carry
            ' the value.
            If ExistFieldNameAndValueString(objEwidencja, "TypDokumentu", "RO") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = RO'"))
            ' Each string check compares one exact value. RO, WEW and FP are reported
            ' independently, so all three lines can appear together.
            If ExistFieldNameAndValueString(objEwidencja, "TypDokumentu", "WEW") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = WEW'"))
            If ExistFieldNameAndValueString(objEwidencja, "TypDokumentu", "FP") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TypDokumentu = FP'"))

            ' The flag checks look for the value 1, which is the only value FillEwidencja writes
            ' for these flags.
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_01", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_01'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_02", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_02'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_03", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_03'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_04", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_04'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_05", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_05'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_06", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_06'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_07", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_07'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_08", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_08'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_09", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_09'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_10", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_10'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_11", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_11'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_12", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_12'"))
            If ExistFieldNameAndValueInt(objEwidencja, "GTU_13", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'GTU_13'"))
            If ExistFieldNameAndValueInt(objEwidencja, "SW", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'SW'"))
            If ExistFieldNameAndValueInt(objEwidencja, "EE", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'EE'"))
            If ExistFieldNameAndValueInt(objEwidencja, "TP", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TP'"))
            If ExistFieldNameAndValueInt(objEwidencja, "TT_WNT", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_WNT'"))
            If ExistFieldNameAndValueInt(objEwidencja, "TT_D", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'TT_D'"))
            If ExistFieldNameAndValueInt(objEwidencja, "MR_T", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_T'"))
            If ExistFieldNameAndValueInt(objEwidencja, "MR_UZ", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MR_UZ'"))
            If ExistFieldNameAndValueInt(objEwidencja, "I_42", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_42'"))
            If ExistFieldNameAndValueInt(objEwidencja, "I_63", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'I_63'"))
            If ExistFieldNameAndValueInt(objEwidencja, "B_SPV", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV'"))
            If ExistFieldNameAndValueInt(objEwidencja, "B_SPV_DOSTAWA", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_SPV_DOSTAWA'"))
            If ExistFieldNameAndValueInt(objEwidencja, "B_MPV_PROWIZJA", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'B_MPV_PROWIZJA'"))
            ' MPP is written on both sales and purchase rows, and this check covers the whole
            ' Ewidencja. The same check runs again in the purchase part below.
            If ExistFieldNameAndValueInt(objEwidencja, "MPP", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MPP'"))

            ' An Info item with empty text acts as a blank separator line in the list.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            ' The format puts literal spaces between digit groups. For example, 1234567.8 shows as
            ' "1 234 567.80", and smaller values keep leading spaces. The decimal mark follows the
            ' current culture.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól KorektaPodstawyOpodt: " & Format(SumWierszeSprzedaz(objEwidencja, "KorektaPodstawyOpodt"), "### ### ##0.00")))
            ' K_10 through K_36 are listed in ascending order. The list includes net-only fields
            ' such as K_10, K_21 and K_22, which never enter PodatekNalezny.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_10: " & Format(SumWierszeSprzedaz(objEwidencja, "K_10"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_11: " & Format(SumWierszeSprzedaz(objEwidencja, "K_11"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_12: " & Format(SumWierszeSprzedaz(objEwidencja, "K_12"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_13: " & Format(SumWierszeSprzedaz(objEwidencja, "K_13"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_14: " & Format(SumWierszeSprzedaz(objEwidencja, "K_14"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_15: " & Format(SumWierszeSprzedaz(objEwidencja, "K_15"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_16: " & Format(SumWierszeSprzedaz(objEwidencja, "K_16"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_17: " & Format(SumWierszeSprzedaz(objEwidencja, "K_17"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_18: " & Format(SumWierszeSprzedaz(objEwidencja, "K_18"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_19: " & Format(SumWierszeSprzedaz(objEwidencja, "K_19"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_20: " & Format(SumWierszeSprzedaz(objEwidencja, "K_20"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_21: " & Format(SumWierszeSprzedaz(objEwidencja, "K_21"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_22: " & Format(SumWierszeSprzedaz(objEwidencja, "K_22"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_23: " & Format(SumWierszeSprzedaz(objEwidencja, "K_23"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_24: " & Format(SumWierszeSprzedaz(objEwidencja, "K_24"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_25: " & Format(SumWierszeSprzedaz(objEwidencja, "K_25"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_26: " & Format(SumWierszeSprzedaz(objEwidencja, "K_26"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_27: " & Format(SumWierszeSprzedaz(objEwidencja, "K_27"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_28: " & Format(SumWierszeSprzedaz(objEwidencja, "K_28"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_29: " & Format(SumWierszeSprzedaz(objEwidencja, "K_29"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_30: " & Format(SumWierszeSprzedaz(objEwidencja, "K_30"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_31: " & Format(SumWierszeSprzedaz(objEwidencja, "K_31"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_32: " & Format(SumWierszeSprzedaz(objEwidencja, "K_32"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_33: " & Format(SumWierszeSprzedaz(objEwidencja, "K_33"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_34: " & Format(SumWierszeSprzedaz(objEwidencja, "K_34"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_35: " & Format(SumWierszeSprzedaz(objEwidencja, "K_35"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_36: " & Format(SumWierszeSprzedaz(objEwidencja, "K_36"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól SprzedazVAT_Marza: " & Format(SumWierszeSprzedaz(objEwidencja, "SprzedazVAT_Marza"), "### ### ##0.00")))

            'SprzedazCtrl  	
            If objEwidencja.Elements.Exist("SprzedazCtrl") Then
                ' The row count is concatenated unformatted, unlike the amounts.
                collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy sprzedaży: " & objEwidencja("SprzedazCtrl")("LiczbaWierszySprzedazy").Value))
                ' The control value comes from FillEwidencja, which leaves out FP rows and
                ' subtracts K_35 and K_36. It is therefore not a plain sum of the VAT field lines
                ' listed above.
                collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek należny: " & Format(objEwidencja("SprzedazCtrl")("PodatekNalezny").Value, "### ### ##0.00")))
            End If

            ' A blank separator divides the sales part of the list from the purchase part.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            ' DokumentZakupu is written trimmed and upper-cased by FillEwidencja, so a source
            ' value stored in lower case still matches MK, VAT_RR or WEW.
            If ExistFieldNameAndValueString(objEwidencja, "DokumentZakupu", "MK") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = MK'"))
            If ExistFieldNameAndValueString(objEwidencja, "DokumentZakupu", "VAT_RR") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = VAT_RR'"))
            If ExistFieldNameAndValueString(objEwidencja, "DokumentZakupu", "WEW") = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'DokumentZakupu = WEW'"))

            If ExistFieldNameAndValueInt(objEwidencja, "MPP", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'MPP'"))
            ' IMP is written only on purchase rows, so this line reflects purchase documents
            ' alone.
            If ExistFieldNameAndValueInt(objEwidencja, "IMP", 1) = CApp.YesNo.Yes Then collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "W ewidencji występuje element 'IMP'"))

            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            ' K_40 to K_47 are summed over purchase rows. ZakupVAT_Marza has no sum line here.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_40: " & Format(SumWierszeZakup(objEwidencja, "K_40"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_41: " & Format(SumWierszeZakup(objEwidencja, "K_41"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_42: " & Format(SumWierszeZakup(objEwidencja, "K_42"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_43: " & Format(SumWierszeZakup(objEwidencja, "K_43"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_44: " & Format(SumWierszeZakup(objEwidencja, "K_44"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_45: " & Format(SumWierszeZakup(objEwidencja, "K_45"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_46: " & Format(SumWierszeZakup(objEwidencja, "K_46"), "### ### ##0.00")))
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Suma pól K_47: " & Format(SumWierszeZakup(objEwidencja, "K_47"), "### ### ##0.00")))

            'ZakupCtrl	
            If objEwidencja.Elements.Exist("ZakupCtrl") Then
                ' The purchase row count is concatenated without formatting, like the sales count.
                collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Liczba wierszy zakupu: " & objEwidencja("ZakupCtrl")("LiczbaWierszyZakupow").Value))
                ' This is the input tax FillEwidencja built from K_41, K_43 and K_44 to K_47, with
                ' K_44 to K_47 added as stored.
                collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Podatek naliczony: " & Format(objEwidencja("ZakupCtrl")("PodatekNaliczony").Value, "### ### ##0.00")))
            End If

        Else
            ' Without an Ewidencja, this notice follows any stored warnings, and no sums are
            ' listed.
            collItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Do pliku JPK V7 nie dołączono ewidencji."))
        End If

        ' The result is a VB Collection, which callers index from 1, holding new CInfoListItem
        ' objects only.
        Return collItems
    End Function

    ''' <summary>
    ''' Returns a description for a row flag name. Unknown names, including an empty string, give an
    ''' empty string.
    ''' </summary>
    Public Shared Function OpisPola(ByVal lStrFieldName As String) As String
        ' Matching is on the exact field name. The list covers the sales row flags, MPP,
        ' KorektaPodstawyOpodt and IMP, but not TypDokumentu values, DokumentZakupu values or K_
        ' fields.
        Select Case lStrFieldName
            Case "GTU_01" : Return "Dostawa napojów alkoholowych - alkoholu etylowego, piwa, wina, napojów fermentowanych i wyrobów pośrednich, w rozumieniu przepisów o podatku akcyzowym"
            Case "GTU_02" : Return "Dostawa towarów, o których mowa w art. 103 ust. 5aa ustawy"
            Case "GTU_03" : Return "Dostawa oleju opałowego w rozumieniu przepisów o podatku akcyzowym oraz olejów smarowych, pozostałych olejów o kodach CN od 2710 19 71 do 2710 19 99, z wyłączeniem wyrobów o kodzie CN 2710 19 85 (oleje białe, parafina ciekła) oraz smarów plastycznych zaliczanych do kodu CN 2710 19 99, olejów smarowych o kodzie CN 2710 20 90, preparatów smarowych objętych pozycją CN 3403, z wyłączeniem smarów plastycznych objętych tą pozycją"
            Case "GTU_04" : Return "Dostawa wyrobów tytoniowych, suszu tytoniowego, płynu do papierosów elektronicznych i wyrobów nowatorskich, w rozumieniu przepisów o podatku akcyzowym"
            Case "GTU_05" : Return "Dostawa odpadów - wyłącznie określonych w poz. 79-91 załącznika nr 15 do ustawy"
            Case "GTU_06" : Return "Dostawa urządzeń elektronicznych oraz części i materiałów do nich, wyłącznie określonych w poz. 7-9, 59-63, 65, 66, 69 i 94-96 załącznika nr 15 do ustawy"
            Case "GTU_07" : Return "Dostawa pojazdów oraz części samochodowych o kodach wyłącznie CN 8701 - 8708 oraz CN 8708 10"
            Case "GTU_08" : Return "Dostawa metali szlachetnych oraz nieszlachetnych - wyłącznie określonych w poz. 1-3 załącznika nr 12 do ustawy oraz w poz. 12-25, 33-40, 45, 46, 56 i 78 załącznika nr 15 do ustawy"
            Case "GTU_09" : Return "Dostawa leków oraz wyrobów medycznych - produktów leczniczych, środków spożywczych specjalnego przeznaczenia żywieniowego oraz wyrobów medycznych, objętych obowiązkiem zgłoszenia, o którym mowa w art. 37av ust. 1 ustawy z dnia 6 września 2001 r. - Prawo farmaceutyczne (Dz. U. z 2019 r. poz. 499, z późn. zm.)"
            Case "GTU_10" : Return "Dostawa budynków, budowli i gruntów"
            Case "GTU_11" : Return "Świadczenie usług w zakresie przenoszenia uprawnień do emisji gazów cieplarnianych, o których mowa w ustawie z dnia 12 czerwca 2015 r. o systemie handlu uprawnieniami do emisji gazów cieplarnianych (Dz. U. z 2018 r. poz. 1201 i 2538 oraz z 2019 r. poz. 730, 1501 i 1532)"
            Case "GTU_12" : Return "Świadczenie usług o charakterze niematerialnym - wyłącznie: doradczych, księgowych, prawnych, zarządczych, szkoleniowych, marketingowych, firm centralnych (head offices), reklamowych, badania rynku i opinii publicznej, w zakresie badań naukowych i prac rozwojowych"
            Case "GTU_13" : Return "Świadczenie usług transportowych i gospodarki magazynowej - Sekcja H PKWiU 2015 symbol ex 49.4, ex 52.1"
            Case "SW" : Return "Dostawa w ramach sprzedaży wysyłkowej z terytorium kraju, o której mowa w art. 23 ustawy"
            Case "EE" : Return "Świadczenie usług telekomunikacyjnych, nadawczych i elektronicznych, o których mowa w art. 28k ustawy"
            Case "TP" : Return "Istniejące powiązania między nabywcą a dokonującym dostawy towarów lub usługodawcą, o których mowa w art. 32 ust. 2 pkt 1 ustawy"
            Case "TT_WNT" : Return "Wewnątrzwspólnotowe nabycie towarów dokonane przez drugiego w kolejności podatnika VAT w ramach transakcji trójstronnej w procedurze uproszczonej, o której mowa w dziale XII rozdziale 8 ustawy"
            Case "TT_D" : Return "Dostawa towarów poza terytorium kraju dokonana przez drugiego w kolejności podatnika VAT w ramach transakcji trójstronnej w procedurze uproszczonej, o której mowa w dziale XII rozdziale 8 ustawy"
            Case "MR_T" : Return "Świadczenie usług turystyki opodatkowane na zasadach marży zgodnie z art. 119 ustawy"
            Case "MR_UZ" : Return "Dostawa towarów używanych, dzieł sztuki, przedmiotów kolekcjonerskich i antyków, opodatkowana na zasadach marży zgodnie z art. 120 ustawy"
            Case "I_42" : Return "Wewnątrzwspólnotowa dostawa towarów następująca po imporcie tych towarów w ramach procedury celnej 42 (import)"
            Case "I_63" : Return "Wewnątrzwspólnotowa dostawa towarów następująca po imporcie tych towarów w ramach procedury celnej 63 (import)"
            Case "B_SPV" : Return "Transfer bonu jednego przeznaczenia dokonany przez podatnika działającego we własnym imieniu, opodatkowany zgodnie z art. 8a ust. 1 ustawy"
            Case "B_SPV_DOSTAWA" : Return "Dostawa towarów oraz świadczenie usług, których dotyczy bon jednego przeznaczenia na rzecz podatnika, który wyemitował bon zgodnie z art. 8a ust. 4 ustawy"
            Case "B_MPV_PROWIZJA" : Return "Świadczenie usług pośrednictwa oraz innych usług dotyczących transferu bonu różnego przeznaczenia, opodatkowane zgodnie z art. 8b ust. 2 ustawy"
            Case "MPP" : Return "Transakcja objęta obowiązkiem stosowania mechanizmu podzielonej płatności"
            Case "KorektaPodstawyOpodt" : Return "Korekta podstawy opodatkowania oraz podatku należnego, o której mowa w art. 89a ust. 1 i 4 ustawy"
            ' IMP is the only purchase-only flag with a description. MPP, above, is shared by
            ' sales and purchase rows.
            Case "IMP" : Return "Oznaczenie dotyczące podatku naliczonego z tytułu importu towarów, w tym importu towarów rozliczanego zgodnie z art. 33a ustawy"
            Case "" : Return ""
            Case Else : Return ""
        End Select
    End Function
End Class
End Namespace
