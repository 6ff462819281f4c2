' Builds one complete CFa3.CFaktura object tree filled with sample values: header, parties, the Fa
' body, payments and footer. It then writes the tree to XML, parses that XML back with CFa3.Create
' and writes the result again. Control runs straight through with no branches. Nested With blocks
' create each wrapper object and set its properties, while repeating entries are built as locals
' and handed to the matching collection's Add. Several members are used here without being
' created, so the method relies on the CFaktura constructors having made them. Many values come
' from Now, so the XML differs on every run.
Imports torlerel.Ksef.Fa3

Public Class CTestFa3

    ''' <summary>
    ''' Shared and parameterless, so it can be called without an instance; everything it builds
    ''' stays local and is dropped when it returns.
    ''' </summary>
    Public Shared Sub Test2()
        ' lFa3 is the data tree that every later block fills in.
        Dim lFa3 As New CFa3.CFaktura
        ' leu wraps lFa3 before any of its members are set, yet the XML at the end is read from
        ' leu and not from lFa3.
        Dim leu As New CFa3(lFa3)
        With lFa3
            .Naglowek = New CFa3.CFaktura.CNaglowek
            With .Naglowek
                .KodFormularza = New CFa3.CFaktura.CNaglowek.CKodFormularza
                .WariantFormularza = New CFa3.CFaktura.CNaglowek.CWariantFormularza
                ' Now puts the current time into the header, so two runs never give the same XML.
                .DataWytworzeniaFa = New CFa3.CFaktura.CNaglowek.CDataWytworzeniaFa(Now)
            End With

            ' The three part objects are only created here; their fields are filled in the
            ' separate With blocks below.
            .Podmiot1 = New CFa3.CFaktura.CPodmiot1
            .Podmiot2 = New CFa3.CFaktura.CPodmiot2
            .Fa = New CFa3.CFaktura.CFa
        End With

        With lFa3.Podmiot1
            ' Podmiot1 is filled with a taxpayer prefix, identity, two addresses, contacts and a
            ' status, which is more than Podmiot2 gets.
            .PrefiksPodatnika = New CFa3.CFaktura.CPodmiot1.CPrefiksPodatnika("PL")
            .NrEORI = New CFa3.CFaktura.CBasePodmiot.CNrEORI("Nreori")
            ' This constructor takes the identifier and the name together, unlike Podmiot2 below,
            ' where the name is set as a separate property.
            .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne("1111111111", "Firma podmiot 1")
            .Adres = New CFa3.CFaktura.CBasePodmiot.CAdres
            With .Adres
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres L 1")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln 1")
            End With
            .AdresKoresp = New CFa3.CFaktura.CBasePodmiot.CAdresKoresp
            With .AdresKoresp
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("kor Startowa 12 ")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres k L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln k 1")

            End With
            'dane kontaktowe PODMIOT1
            .DaneKontaktowe = New CFa3.CFaktura.CBasePodmiot123.CDaneKontaktoweColl
            With .DaneKontaktowe
                .Add("p1@firma.example", "11111111")
                .Add("p11@firma.example", "111111")
            End With
            ' The status is a wrapper around an enum value nested inside CStatusInfoPodatnika
            ' itself.
            .StatusInfoPodatnika = New CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika(CFa3.CFaktura.CPodmiot1.CStatusInfoPodatnika.EStatusInfoPodatnika.Podatnik_post_restrukturyzacyjne)
        End With

        With lFa3.Podmiot2
            .NrEORI = New CFa3.CFaktura.CBasePodmiot.CNrEORI("nr eori")
            .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
            With .DaneIdentyfikacyjne
                .Nazwa = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa("Jan kowalski")
            End With
            .Adres = New CFa3.CFaktura.CBasePodmiot.CAdres
            With .Adres
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres L 1")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln 1")
            End With
            .AdresKoresp = New CFa3.CFaktura.CBasePodmiot.CAdresKoresp
            With .AdresKoresp
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("kor Startowa 12 ")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres k L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln k 1")

            End With
            'dane kontaktowe PODMIOT2
            .DaneKontaktowe = New CFa3.CFaktura.CBasePodmiot123.CDaneKontaktoweColl
            With .DaneKontaktowe
                .Add("p2@firma.example", "222222")
                .Add("p22@firma.example", "222221111")
            End With
            .NrKlienta = New CFa3.CFaktura.CPodmiot2.CNrKlienta("Nrklienta")
            .IDNabywcy = New CFa3.CFaktura.CPodmiot2.CIDNabywcy("Id nabywcy")
            'CPodmiot2 -  jst
            .JST = New CFa3.CFaktura.CPodmiot2.CJST(CFa3.CTak1Nie2.ETakNie.Tak)
            .GV = New CFa3.CFaktura.CPodmiot2.CGV(CFa3.CTak1Nie2.ETakNie.Tak)
        End With

        ' The third party is a collection entry, so it is built as a standalone CPodmiot3 and only
        ' attached by the Add at the end of the block.
        Dim lv3 As New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3
        With lv3
            'P3 B
            '1.(13)
            .IDNabywcy = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CIDNabywcy("idnabywcy")
            .NrEORI = New CFa3.CFaktura.CBasePodmiot.CNrEORI("nr eori")
            ' The Nip variant of the identity base takes the identifier in its constructor and
            ' gets its name set afterwards.
            .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip("1111111111")
            With .DaneIdentyfikacyjne
                .Nazwa = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CNazwa("Nazwa p3")
            End With
            .Adres = New CFa3.CFaktura.CBasePodmiot.CAdres
            With .Adres
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres L 1")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln 1")
            End With
            .AdresKoresp = New CFa3.CFaktura.CBasePodmiot.CAdresKoresp
            With .AdresKoresp
                .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres k L 1")
                .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres k L 2")
                .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln k 1")
            End With
            'Dane kontaktowe podmiot3
            .DaneKontaktowe = New CFa3.CFaktura.CBasePodmiot123.CDaneKontaktoweColl
            With .DaneKontaktowe
                .Add("p3@firma.example", "3333")
                .Add("p32@firma.example", "333333")
            End With
            ' The role object comes from the CBaseRolaPodmiotu3 hierarchy; CRolaP3 is the subclass
            ' that takes an ERola enum value.
            .Rola = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3(CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseRolaPodmiotu3.CRolaP3.ERola.Faktor)
            ' The D suffix makes the share a Decimal literal, so its four fractional digits reach
            ' the constructor without Double rounding.
            .Udzial = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CUdzial(50.0004D)
            .NrKlienta = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CNrKlienta("12358")
        End With
        ' Podmiot3Coll is never assigned in this method, so this Add depends on CFaktura already
        ' holding the collection.
        lFa3.Podmiot3Coll.Add(lv3)

        'podmiot upowaz
        With lFa3
            ' Unlike the parties above, PodmiotUpowazniony is created inside the With on lFa3
            ' rather than with the header objects.
            .PodmiotUpowazniony = New CFa3.CFaktura.CPodmiotUpowazniony
            With .PodmiotUpowazniony
                .NrEORI = New CFa3.CFaktura.CBasePodmiot.CNrEORI("nr eori")
                .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne("1111111111", " podmiot upow sp. z o.o.")
                With .DaneIdentyfikacyjne
                    .Nazwa = New CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne.CNazwa("Nazwa p3")
                End With
                ' Adres is not assigned before this block, so the With works only if
                ' CPodmiotUpowazniony already holds an address object.
                With .Adres
                    .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                    .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres L 1")
                    .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres L 2")
                    .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln 1")
                End With
                .AdresKoresp = New CFa3.CFaktura.CBasePodmiot.CAdresKoresp
                With .AdresKoresp
                    .KodKraju = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CKodKraju("PL")
                    .AdresL1 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL1("Adres K 1")
                    .AdresL2 = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CAdresL2("Adres k L 2")
                    .GLN = New CFa3.CFaktura.CBasePodmiot.CBaseAdres.CGLN("gln k 1")

                End With
                ' This party uses its own contact collection type, CDaneKontaktowePUColl, instead
                ' of the CBasePodmiot123 one used by the other three parties.
                .DaneKontaktowe = New CFa3.CFaktura.CPodmiotUpowazniony.CDaneKontaktowePUColl
                With .DaneKontaktowe
                    .Add("pu@firma.example", "3333")
                    .Add("pu2@firma.example", "333333")
                End With
                ' The role is an ERolaPU enum value wrapped in CRolaPU, which is separate from the
                ' ERola enum used for the third party.
                .RolaPU = New CFa3.CFaktura.CPodmiotUpowazniony.CRolaPU(CFa3.CFaktura.CPodmiotUpowazniony.CRolaPU.ERolaPU.Komornik)

            End With
        End With


        'Fa
        With lFa3.Fa
            .KodWaluty = New CFa3.CFaktura.CFa.CKodWaluty("PLN")
            ' P_1 gets the current date and time, so this field also changes from run to run.
            .P_1 = New CFa3.CFaktura.CFa.CP_1(Now)
            .P_1M = New CFa3.CFaktura.CFa.CP_1M("Warszawa")
            .P_2 = New CFa3.CFaktura.CFa.CP_2("1/2025")
            ' WZColl is used without being created here, and its Add takes plain strings rather
            ' than wrapper objects.
            .WZColl.Add("WZ 1/2025")
            .WZColl.Add("WZ 2/2025")
            ' COkresFa takes a start and an end; with Now as the end, the start falls exactly ten
            ' days earlier.
            .P_6_OkresFa = New CFa3.CFaktura.CFa.CBaseP_6_OkresFa.COkresFa(Now.AddDays(-10), Now)

            ' Each of these four constructors takes two Integer literals and one Decimal literal;
            ' the D suffix keeps the fractional part exact.
            .P_13_1_14_1_14_1W = New CFa3.CFaktura.CFa.CP_13_1_14_1_14_1W(100, 23, 23.1D)
            .P_13_2_14_2_14_2W = New CFa3.CFaktura.CFa.CP_13_2_14_2_14_2W(100, 8, 8.1D)
            .P_13_3_14_3_14_3W = New CFa3.CFaktura.CFa.CP_13_3_14_3_14_3W(100, 5, 5.1D)
            .P_13_4_14_4_14_4W = New CFa3.CFaktura.CFa.CP_13_4_14_4_14_4W(100, 4, 4.1D)
            ' P_13_5_14_5 takes only two values, unlike the three-value groups above it.
            .P_13_5_14_5 = New CFa3.CFaktura.CFa.CP_13_5_14_5(100, 2)
            ' P_13_6_1 through P_13_11 are each set explicitly to 0 rather than left unset.
            .P_13_6_1 = New CFa3.CFaktura.CFa.CP_13_6_1(0)
            .P_13_6_2 = New CFa3.CFaktura.CFa.CP_13_6_2(0)
            .P_13_6_3 = New CFa3.CFaktura.CFa.CP_13_6_3(0)
            .P_13_7 = New CFa3.CFaktura.CFa.CP_13_7(0)
            .P_13_8 = New CFa3.CFaktura.CFa.CP_13_8(0)
            .P_13_9 = New CFa3.CFaktura.CFa.CP_13_9(0)
            .P_13_10 = New CFa3.CFaktura.CFa.CP_13_10(0)
            .P_13_11 = New CFa3.CFaktura.CFa.CP_13_11(0)
            .P_15 = New CFa3.CFaktura.CFa.CP_15(100)
            .KursWalutyZ = New CFa3.CFaktura.CFa.CKursWalutyZ(4.5D)
            'adnotacje
            With .Adnotacje
                ' P_16 through P_18A all take the shared CWybor_1_2.EWybor enum with the same
                ' choice, Wybor_1.
                .P_16 = New CFa3.CFaktura.CFa.CAdnotacje.CP_16(CFa3.CWybor_1_2.EWybor.Wybor_1)
                .P_17 = New CFa3.CFaktura.CFa.CAdnotacje.CP_17(CFa3.CWybor_1_2.EWybor.Wybor_1)
                .P_18 = New CFa3.CFaktura.CFa.CAdnotacje.CP_18(CFa3.CWybor_1_2.EWybor.Wybor_1)
                .P_18A = New CFa3.CFaktura.CFa.CAdnotacje.CP_18A(CFa3.CWybor_1_2.EWybor.Wybor_1)
                ' Zwolnienie accepts subclasses nested under CZwolnienie; the CZwolnienie_P_19C
                ' variant carries a text value.
                .Zwolnienie = New CFa3.CFaktura.CFa.CAdnotacje.CZwolnienie.CZwolnienieP19ABC.CZwolnienie_P_19C("Zwolnienie C")
                .NoweSrodkiTransportu = New CFa3.CFaktura.CFa.CAdnotacje.CNoweSrodkiTransportu.CNoweSrodkiTransportuP_22N
                .PMarzy = New CFa3.CFaktura.CFa.CAdnotacje.CPMarzy
                With .PMarzy
                    ' PMarzy is created first and then given the CPMarzyP_PMarzyN variant from the
                    ' CBaseP_PMarzy23N hierarchy.
                    .P_PMarzyP_PMarzyN = New CFa3.CFaktura.CFa.CAdnotacje.CPMarzy.CBaseP_PMarzy23N.CPMarzyP_PMarzyN
                End With
            End With

            ' The invoice kind is chosen by which nested subclass of CRodzajFaktury is
            ' instantiated, not by an enum.
            .RodzajFaktury = New CFa3.CFaktura.CFa.CRodzajFaktury.CRodzajFakturyVAT
            .Info_Kor_KorZal_KorRoz = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz
            With .Info_Kor_KorZal_KorRoz
                .PrzyczynaKorekty = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CPrzyczynaKorekty("Przyczyna")
                .TypKorekty = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CTypKorekty(CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CTypKorekty.ETypKorekty.WDacieFakturyKorygujacej)
                ' Dim with an initializer and no As clause lets the type be inferred. The object
                ' is filled here and then attached to DaneFaKorygowanejColl.
                Dim lDaneFaKorygowanej = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej
                With lDaneFaKorygowanej
                    .DataWystFaKorygowanej = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CDataWystFaKorygowanej(Now)
                    .NrFaKorygowanej = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrFaKorygowanej("1/2025")
                    ' This reference to the corrected invoice is itself a subclass of the
                    ' CNrKSeF_NrKSeFN choice, built from a single formatted string.
                    .NrKSeFNrKSeFN = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CDaneFaKorygowanej.CNrKSeF_NrKSeFN.CNrKSeFNrKSeFFaKorygowanej("1111111111-20250101-111111111111-11")
                End With
                .DaneFaKorygowanejColl.Add(lDaneFaKorygowanej)
                .OkresFaKorygowanej = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.COkresFaKorygowanej("okres 345345")
                .NrFaKorygowany = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CNrFaKorygowany("nr korygowany")
                .Podmiot1K = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CPodmiot1K
                With .Podmiot1K
                    .PrefiksPodatnika = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CPodmiot1K.CPrefiksPodatnika("PL")
                    .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot1.CDaneIdentyfikacyjne("1111111111", "Firma S.A.")
                    ' The four-string constructor builds the address in one call; the empty last
                    ' argument is passed where the block style sets GLN.
                    .Adres = New CFa3.CFaktura.CBasePodmiot.CAdres("PL", "Adres 1", "Adres 2", "")
                End With

                ' Each corrected-buyer entry is built as a local and then passed to
                ' Podmiot2KColl.Add.
                Dim lp2k As New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CPodmiot2KColl.CPodmiot2K
                With lp2k
                    .DaneIdentyfikacyjne = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip("1111111111")
                    .Adres = New CFa3.CFaktura.CBasePodmiot.CAdres("PL", "adresl1", "", "")
                    .IDNabywcy = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CPodmiot2KColl.CPodmiot2K.CIDNabywcy("687464654")
                End With
                .Podmiot2KColl.Add(lp2k)
                .Podmiot2KColl.Add(lp2k)
                ' CP_15ZK_KursWalutyZK takes two Decimal values in one constructor instead of
                ' separate properties.
                .P_15ZK_KursWalutyZK = New CFa3.CFaktura.CFa.CInfo_Kor_KorZal_KorRoz.CP_15ZK_KursWalutyZK(125.14D, 0.75D)
            End With
            ' A partial advance entry is a date plus two Decimal values, built once and then added
            ' to ZaliczkaCzesciowaColl.
            Dim lZaliczkaCzesciowa As New CFa3.CFaktura.CFa.CZaliczkaCzesciowaColl.CZaliczkaCzesciowa(Now, 45.23D, 0.29D)
            .ZaliczkaCzesciowaColl.Add(lZaliczkaCzesciowa)
            .ZaliczkaCzesciowaColl.Add(lZaliczkaCzesciowa)
            .FP = New CFa3.CFaktura.CFa.CFP
            .TP = New CFa3.CFaktura.CFa.CTP
            ' DodatkowyOpisColl.Add takes a key string, a value string and an integer.
            .DodatkowyOpisColl.Add("Klucz1", "Wartość1", 1)
            .DodatkowyOpisColl.Add("Klucz2", "Wartość2", 2)

            ' FakturaZaliczkowaColl accepts either subclass of CFakturaZaliczkowa. One carries
            ' free-text numbering and the other a formatted identifier, and both appear here.
            .FakturaZaliczkowaColl.Add(New CFa3.CFaktura.CFa.CFakturaZaliczkowaColl.CFakturaZaliczkowa.CFakturaZaliczkowaNrKSeFZN("Stara FA 15/2023"))
            .FakturaZaliczkowaColl.Add(New CFa3.CFaktura.CFa.CFakturaZaliczkowaColl.CFakturaZaliczkowa.CFakturaZaliczkowaNrKSeFFaZaliczkowej("1111111111-20250101-111111111111-11"))

            .ZwrotAkcyzy = New CFa3.CFaktura.CFa.CZwrotAkcyzy
            ' A line item is built as a local, filled field by field, then added to FaWierszColl.
            Dim lp As New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
            With lp
                .NrWierszaFa = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa(1)
                .UU_ID = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CUU_ID("unique")
                .P_6A = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_6A(Now)
                .P_7 = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7("Nazwa towaru")
                .Indeks = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CIndeks("Index 001-005")
                .GTIN = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTIN("gtin")
                .PKWiU = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKWiU("349635")
                .CN = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CCN("cn")
                .PKOB = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKOB("pkob")
                .P_8A = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A("pole p8A")
                .P_8B = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B(14587.23D)
                .P_9A = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A(6874.254D)
                .P_9B = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B(354)
                .P_10 = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_10(10)
                .P_11 = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11(11)
                .P_11A = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A(11.1D)
                .P_11Vat = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat(11.2D)
                ' CStr(23) gives the string "23" because CP_12 takes a string, while its numeric
                ' neighbours take numbers.
                .P_12 = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12(CStr(23))
                .P_12_XII = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_XII(12.12D)
                ' CP_12_Zal_15 and CStanPrzed have parameterless constructors; creating them adds
                ' the element without any value.
                .P_12_Zal_15 = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_Zal_15
                .KwotaAkcyzy = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKwotaAkcyzy(0.21D)
                .GTU = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU("GTU_01")
                .Procedura = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CProcedura("IED")
                .KursWaluty = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKursWaluty(4.2D)
                .StanPrzed = New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed
            End With
            .FaWierszColl.Add(lp)
            .FaWierszColl.Add(lp)
            'Rozliczenie
            .Rozliczenie = New CFa3.CFaktura.CFa.CRozliczenie
            With .Rozliczenie
                ' Each Add takes an amount and a reason string.
                .ObciazeniaColl.Add(100, "Powod obciążenia 1")
                .ObciazeniaColl.Add(200, "Powod obciążenia 2")
                ' The sum is set by hand to 300, equal to 100 + 200 above; nothing in this method
                ' links the two, so changing an entry means changing the sum as well.
                .SumaObciazen = New CFa3.CFaktura.CFa.CRozliczenie.CSumaObciazen(300)

                .OdliczeniaColl.Add(50, "Powód odliczenia 3")
                .OdliczeniaColl.Add(100, "Powód odliczenia 4")
                ' The deduction sum is also set by hand: 50 + 100 = 150.
                .SumaOdliczen = New CFa3.CFaktura.CFa.CRozliczenie.CSumaOdliczen(150)
            End With

            .Platnosc = New CFa3.CFaktura.CFa.CPlatnosc
            With .Platnosc
                ' BaseZaplata accepts any subclass of CBaseZaplata; CZaplataWCalosci takes one
                ' date, here twenty days before now.
                .BaseZaplata = New CFa3.CFaktura.CFa.CPlatnosc.CBaseZaplata.CZaplataWCalosci(Now.AddDays(-20))
                ' CZaplataWCzesciach is filled as a local first and then assigned to BaseZaplata.
                Dim lZaplataw = New CFa3.CFaktura.CFa.CPlatnosc.CBaseZaplata.CZaplataWCzesciach
                With lZaplataw
                    .ZnacznikZaplatyCzesciowej = New CFa3.CFaktura.CFa.CPlatnosc.CBaseZaplata.CZaplataWCzesciach.CZnacznikZaplatyCzesciowej(CFa3.CWybor_1_2.EWybor.Wybor_1)
                    ' The two Add overloads take an amount and a date, followed either by a
                    ' CFormaPlatnosci enum value or by a free-text description.
                    .ZaplataCzesciowaColl.Add(100, Now, CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Gotowka)
                    .ZaplataCzesciowaColl.Add(50, Now.AddDays(-1), "Opis innej zapłaty")
                End With
                .BaseZaplata = lZaplataw
                ' TerminPlatnosciColl.Add takes either a single date or a number followed by two
                ' strings.
                .TerminPlatnosciColl.Add(Now)
                .TerminPlatnosciColl.Add(1, "dni", "od daty wpływu")
                ' FormaPlatnosci is typed so that both CFormaPlatnosciChoice subclasses fit:
                ' CFormaPlatnosciEnum with an enum value and CFormaPlatnosciInna with free text.
                .FormaPlatnosci = New CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum(CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci.Przelew)
                .FormaPlatnosci = New CFa3.CFaktura.CFa.CPlatnosc.CFormaPlatnosciChoice.CFormaPlatnosciInna("Dostawa krypto")
                ' The arguments are the account number, bank name and description, then an
                ' empty SWIFT; the account type is left out (a plain account). Both entries
                ' share one account number and differ only in description.
                .RachunekBankowyColl.Add("3546546546546546546465465", "BankSA", "Rachunek funduszu remontowego", "")
                .RachunekBankowyColl.Add("3546546546546546546465465", "BankSA", "Rachunek eksploatacja", "")
                ' The factor accounts use a separate collection with the same four-argument Add
                ' shape as RachunekBankowyColl.
                .RachunekBankowyFaktoraColl.Add("86483546543132132455348", "Bank Sp", "Rachunek faktora 1", "")
                .RachunekBankowyFaktoraColl.Add("86483546543132132455348", "Bank Sp", "Rachunek faktora 2", "")
                ' CSkonto takes two strings.
                .Skonto = New CFa3.CFaktura.CFa.CPlatnosc.CSkonto("warunki", "wysokosc")

                .LinkDoPlatnosci = New CFa3.CFaktura.CFa.CPlatnosc.CLinkDoPlatnosci("https://platnosci.example/edfwedf?IPKSeF=0011234567890")
                ' The value given to CIPKSeF is the same digit string that appears in the query of
                ' the payment link above.
                .IPKSeF = New CFa3.CFaktura.CFa.CPlatnosc.CIPKSeF("0011234567890")
            End With

        End With

        With lFa3
            .Stopka = New CFa3.CFaktura.CStopka
            With .Stopka
                .InformacjeColl.Add("Info 1")
                .InformacjeColl.Add("Info 2")
                ' Each register entry takes four strings; these three calls fill the third and
                ' fourth positions in turn, leaving the unused ones as empty strings.
                .RejestryColl.Add("firma", "1234567890", "", "")
                .RejestryColl.Add("firma", "1234567890", "123456785", "")
                .RejestryColl.Add("firma", "1234567890", "123456785", "000012345")
            End With
        End With
        ' The XML is produced from leu, the wrapper created at the start around lFa3.
        Dim lXml = leu.GetAsXmlString
        Dim test As Boolean = True
        ' CFa3.Create parses the XML text into a new wrapper, which is written out again so lXml1
        ' can be compared with lXml to see whether anything is lost in the round trip.
        Dim lFaktura = CFa3.Create(lXml)
        Dim lXml1 = lFaktura.GetAsXmlString
        Dim test1 As Boolean = True
    End Sub

    ''' <summary>
    ''' Shows the message in a modal MsgBox, which blocks the calling thread until the user closes
    ''' it.
    ''' </summary>
    Private Shared Sub Validate(ByVal lMessage As String)
        MsgBox(lMessage)
    End Sub
End Class
