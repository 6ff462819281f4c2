''' <summary>
''' Models an invoice of form FA (system code FA (2), variant 2) as an object tree, part of which
''' can write itself as XML. Every writable node derives from CKsefFa2BaseElement. Its WriteAsXml
''' opens an element named by Name, lets the subclass write the content through WriteValueAsXml, and
''' then closes the element. Containers such as Podmiot1, Podmiot2 and Podmiot3 call WriteAsXml on
''' their children in a fixed order and skip optional children left as Nothing, while
''' CKsefFa2BaseColl writes its items one after another with no wrapper. Leaf classes keep their
''' data in the shared mvarValue field and expose it through typed Value properties. The Fa branch,
''' its annotation types and the authorised-party types hold only plain fields, enums and generic
''' lists, with no write methods of their own.
''' </summary>
Public Class CKsefFa2

    ''' <summary>
    ''' Read-only namespace URIs for the document, its type definitions and XML Schema instance
    ''' attributes; none of the element writers below emits a namespace itself.
    ''' </summary>
    Public ReadOnly xmlns As String = "http://crd.gov.pl/wzor/2023/06/29/12648/"
    Public ReadOnly etd As String = "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2022/01/05/eD/DefinicjeTypy/"
    Public ReadOnly xsi As String = "http://www.w3.org/2001/XMLSchema-instance"

    ''' <summary>
    ''' Fixed form identification strings, read-only like the namespaces, so every instance
    ''' describes the same form code, system code, schema version and variant.
    ''' </summary>
    Public ReadOnly KodFormularza As String = "FA"
    Public ReadOnly KodFormularza_kodSystemowy As String = "FA (2)"
    Public ReadOnly KodFormularza_wersjaSchemy As String = "1-0E"
    Public ReadOnly WariantFormularza As String = "2"
    ''' <summary>
    ''' Creation timestamp written in invariant date-time form; left unset, the getter's CDate of
    ''' Nothing gives the default Date, which is written as 0001-01-01T00:00:00.
    ''' </summary>
    Public DataWytworzeniaFa As CKsefFa2ElementValueDateTime = New CKsefFa2ElementValueDateTime("DataWytworzeniaFa")

    ''' <summary>
    ''' The party nodes are created eagerly so callers can fill fields without null checks, but
    ''' Podmiot2 still needs its DaneIdentyfikacyjne variant assigned before it can be written.
    ''' </summary>
    Public Podmiot1 As CKsefFa2Podmiot1 = New CKsefFa2Podmiot1
    Public Podmiot2 As CKsefFa2Podmiot2 = New CKsefFa2Podmiot2
    ''' <summary>
    ''' Podmioty3 is a CKsefFa2BaseColl and can write its items; PodmiotyUpowaznione is a plain
    ''' generic List of data objects with no writer.
    ''' </summary>
    Public Podmioty3 As CKsefFa2Podmiot3Coll = New CKsefFa2Podmiot3Coll
    Public PodmiotyUpowaznione As CKsefFa2PodmiotUpowaznionyColl = New CKsefFa2PodmiotUpowaznionyColl

    ''' <summary>
    ''' Invoice body, created eagerly; it is a plain data tree with no WriteAsXml.
    ''' </summary>
    Public Fa As CKsefFa2Fa = New CKsefFa2Fa

    ''' <summary>
    ''' Plain fields for the invoice body: Date fields start at the default Date, Decimal amounts at
    ''' 0, strings empty, and OkresFa at Nothing until a period object is assigned.
    ''' </summary>
    Public Class CKsefFa2Fa

        ''' <summary>
        ''' The currency code defaults to PLN, while KursWalutyZ further down stays 0 unless it is
        ''' set.
        ''' </summary>
        Public KodWaluty As String = "PLN"
        Public P_1 As Date
        Public P_1M As String = ""
        Public P_2 As String = ""
        Public P_6 As Date
        Public OkresFa As CKsefFa2OkresFa

        ''' <summary>
        ''' Amounts come in parallel groups (P_13_n, P_14_n and P_14_nW for n = 1 to 4, then pairs
        ''' and singles); all start at 0, so an unused group cannot be told apart from a zero
        ''' amount.
        ''' </summary>
        Public P_13_1 As Decimal = 0
        Public P_14_1 As Decimal = 0
        Public P_14_1W As Decimal = 0
        Public P_13_2 As Decimal = 0
        Public P_14_2 As Decimal = 0
        Public P_14_2W As Decimal = 0
        Public P_13_3 As Decimal = 0
        Public P_14_3 As Decimal = 0
        Public P_14_3W As Decimal = 0
        Public P_13_4 As Decimal = 0
        Public P_14_4 As Decimal = 0
        Public P_14_4W As Decimal = 0
        Public P_13_5 As Decimal = 0
        Public P_14_5 As Decimal = 0
        Public P_13_6_1 As Decimal = 0
        Public P_13_6_2 As Decimal = 0
        Public P_13_6_3 As Decimal = 0
        Public P_13_7 As Decimal = 0
        Public P_13_8 As Decimal = 0
        Public P_13_9 As Decimal = 0
        Public P_13_10 As Decimal = 0
        Public P_13_11 As Decimal = 0
        Public P_15 As Decimal = 0
        Public KursWalutyZ As Decimal = 0

        ''' <summary>
        ''' A from/to Date pair; both fields hold the default Date until assigned.
        ''' </summary>
        Public Class CKsefFa2OkresFa
            Public P_6_Od As Date
            Public P_6_Do As Date
        End Class

        ''' <summary>
        ''' Annotation data: the P_16 to P_18A switches and P_23 default to their value-2 member,
        ''' the nested exemption and transport objects and lists are created eagerly, and references
        ''' such as Podmiot1K, FP or ZwrotAkcyzy stay Nothing until assigned.
        ''' </summary>
        Public Class CKsefFa2Adnotacje

            Public P_16 As EP_16 = EP_16.Inne_2
            Public P_17 As EP_17 = EP_17.Inne_2
            Public P_18 As EP_18 = EP_18.Inne_2
            Public P_18A As EP_18A = EP_18A.Inne_2
            Public Zwolnienie As CKsefFa2Zwolnienie = New CKsefFa2Zwolnienie
            Public NoweSrodkiTransportu As CKsefFa2NoweSrodkiTransportu = New CKsefFa2NoweSrodkiTransportu
            Public P_23 As EP_23 = EP_23.Wybor_2
            Public PMarzy As CKsefFa2PMarzy = New CKsefFa2PMarzy

            Public RodzajFaktury As String = ""
            Public PrzyczynaKorekty As String = ""
            ''' <summary>
            ''' ETypKorekty has no member with value 0, so an unassigned TypKorekty holds 0 and
            ''' matches none of the three named cases.
            ''' </summary>
            Public TypKorekty As ETypKorekty
            Public DaneFaKorygowanejColl As CKsefFa2DaneFaKorygowanejColl = New CKsefFa2DaneFaKorygowanejColl
            Public OkresFaKorygowanej As String = ""
            Public NrFaKorygowany As String = ""
            Public Podmiot1K As CKsefFa2Podmiot1K
            Public Podmiot2K As CKsefFa2Podmiot2K
            Public P_15ZK As Decimal
            Public KursWalutyZK As Decimal
            Public ZaliczkaCzesciowaColl As CKsefFa2ZaliczkaCzesciowaColl = New CKsefFa2ZaliczkaCzesciowaColl
            ''' <summary>
            ''' FP, TP and ZwrotAkcyzy are Nothing until assigned; a new CKsefFa2ElementWybor1
            ''' starts with Value Tak, so assigning one already sets the flag to 1.
            ''' </summary>
            Public FP As CKsefFa2ElementWybor1
            Public TP As CKsefFa2ElementWybor1
            Public DodatkowyOpis As CKsefFa2DodatkowyOpisColl = New CKsefFa2DodatkowyOpisColl
            Public FakturaZaliczkowa As CKsefFa2FakturaZaliczkowa = New CKsefFa2FakturaZaliczkowa
            Public ZwrotAkcyzy As CKsefFa2ElementWybor1
            Public FaWiersz As CKsefFa2FaWierszColl = New CKsefFa2FaWierszColl

            ''' <summary>
            ''' Generic lists, unlike CKsefFa2BaseColl, have no WriteAsXml, so this and the other
            ''' List-based collections in Adnotacje only hold data.
            ''' </summary>
            Public Class CKsefFa2FaWierszColl
                Inherits List(Of CKsefFa2FaWiersz)
            End Class
            Public Class CKsefFa2FaWiersz
                Public NrWierszaFa As Integer
            End Class

            ''' <summary>
            ''' NrKSeFZN is a flag element left Nothing by default; NrKSeFFaZaliczkowej has no
            ''' initializer and starts as Nothing, unlike NrFaZaliczkowej, which starts empty.
            ''' </summary>
            Public Class CKsefFa2FakturaZaliczkowa
                Public NrKSeFZN As CKsefFa2ElementWybor1
                Public NrFaZaliczkowej As String = ""
                Public NrKSeFFaZaliczkowej As String
            End Class

            Public Class CKsefFa2FakturaZaliczkowaColl
                Inherits List(Of CKsefFa2FakturaZaliczkowa)
            End Class

            Public Class CKsefFa2DodatkowyOpis
                Public NrWiersza As Integer
                Public Klucz As String
                Public Wartosc As String
            End Class
            Public Class CKsefFa2DodatkowyOpisColl
                Inherits List(Of CKsefFa2DodatkowyOpis)
            End Class

            ''' <summary>
            ''' One Date and two Decimal fields, holding the default Date and 0 until set.
            ''' </summary>
            Public Class CKsefFa2ZaliczkaCzesciowa

                Public P_6Z As Date
                Public P_15Z As Decimal
                Public KursWalutyZW As Decimal

            End Class

            Public Class CKsefFa2ZaliczkaCzesciowaColl
                Inherits List(Of CKsefFa2ZaliczkaCzesciowa)
            End Class

            ''' <summary>
            ''' Reuses the whole CKsefFa2Podmiot2 node, created eagerly, while Adres stays Nothing;
            ''' the nested CKsefFa2Podmiot2 itself starts with DaneIdentyfikacyjne as Nothing.
            ''' </summary>
            Public Class CKsefFa2Podmiot2K
                Public DaneIdentyfikacyjne As CKsefFa2Podmiot2 = New CKsefFa2Podmiot2
                Public Adres As CKsefFa2Adres
                Public IDNabywcy As String = ""

            End Class

            ''' <summary>
            ''' Unlike Podmiot2K, both the identification node and the address are created eagerly
            ''' here.
            ''' </summary>
            Public Class CKsefFa2Podmiot1K
                Public PrefiksPodatnika As String = ""
                Public DaneIdentyfikacyjne As CKsefFa2Podmiot1 = New CKsefFa2Podmiot1
                Public Adres As CKsefFa2Adres = New CKsefFa2Adres
            End Class

            ''' <summary>
            ''' The two flag fields start as Nothing, the strings start empty and the date starts at
            ''' the default Date.
            ''' </summary>
            Public Class CKsefFa2DaneFaKorygowanej
                Public DataWystFaKorygowanej As Date
                Public NrFaKorygowanej As String = ""
                Public NrKSeF As CKsefFa2ElementWybor1
                Public NrKSeFFaKorygowanej As String = ""
                Public NrKSeFN As CKsefFa2ElementWybor1

            End Class

            Public Class CKsefFa2DaneFaKorygowanejColl
                Inherits List(Of CKsefFa2DaneFaKorygowanej)
            End Class

            ''' <summary>
            ''' Six independent flag elements, all Nothing until assigned; each one created carries
            ''' Value Tak.
            ''' </summary>
            Public Class CKsefFa2PMarzy
                Public P_PMarzy As CKsefFa2ElementWybor1
                Public P_PMarzy_2 As CKsefFa2ElementWybor1
                Public P_PMarzy_3_1 As CKsefFa2ElementWybor1
                Public P_PMarzy_3_2 As CKsefFa2ElementWybor1
                Public P_PMarzy_3_3 As CKsefFa2ElementWybor1
                Public P_PMarzyN As CKsefFa2ElementWybor1
            End Class

            ''' <summary>
            ''' Defaults are P_22 and P_22N at Brak (0), P_42_5 at Inne_2 (2) and an empty
            ''' NowySrodekTransportuColl.
            ''' </summary>
            Public Class CKsefFa2NoweSrodkiTransportu
                Public P_22 As EP_22 = EP_22.Brak
                Public P_42_5 As EP_42_5 = EP_42_5.Inne_2
                Public NowySrodekTransportuColl As CKsefFa2NowySrodekTransportuColl = New CKsefFa2NowySrodekTransportuColl
                Public P_22N As EP_22N = EP_22N.Brak

                Public Enum EP_22
                    Brak = 0
                    Tak_1 = 1
                End Enum
                Public Enum EP_22N
                    Brak = 0
                    Tak_1 = 1
                End Enum

                ''' <summary>
                ''' There is no zero member; the field initializer sets Inne_2, so a new instance
                ''' never holds 0 here.
                ''' </summary>
                Public Enum EP_42_5
                    Art42Ust5_1 = 1
                    Inne_2 = 2
                End Enum

                ''' <summary>
                ''' One list entry; P_22N reuses the enclosing class's EP_22N type and defaults to
                ''' Brak, the strings start empty and P_22A starts at the default Date.
                ''' </summary>
                Public Class CKsefFa2NowySrodekTransportu
                    Public P_22A As Date
                    Public P_NrWierszaNST As Integer
                    Public P_22BMK As String = ""
                    Public P_22BMD As String = ""
                    Public P_22BK As String = ""
                    Public P_22BNR As String = ""
                    Public P_22BRP As String = ""
                    Public P_22B As String = ""
                    Public P_22B1 As String = ""
                    Public P_22B2 As String = ""
                    Public P_22B3 As String = ""
                    Public P_22B4 As String = ""
                    Public P_22BT As String = ""
                    Public P_22C As String = ""
                    Public P_22C1 As String = ""
                    Public P_22D As String = ""
                    Public P_22D1 As String = ""
                    Public P_22N As CKsefFa2NoweSrodkiTransportu.EP_22N = CKsefFa2NoweSrodkiTransportu.EP_22N.Brak
                End Class

                Public Class CKsefFa2NowySrodekTransportuColl
                    Inherits List(Of CKsefFa2NowySrodekTransportu)
                End Class
            End Class

            ''' <summary>
            ''' P_19 and P_19N default to Brak (0), and the three text fields default to empty.
            ''' </summary>
            Public Class CKsefFa2Zwolnienie
                Public P_19 As EP_19 = EP_19.Brak
                Public P_19A As String = ""
                Public P_19B As String = ""
                Public P_19C As String = ""
                Public P_19N As EP_19N = CKsefFa2Zwolnienie.EP_19N.Brak

                Public Enum EP_19
                    Brak = 0
                    Tak_1 = 1
                End Enum

                Public Enum EP_19N
                    Brak = 0
                    Tak_1 = 1
                End Enum

            End Class

            ''' <summary>
            ''' Two-value switches with explicit codes 1 and 2; the fields of these types are
            ''' initialized to their value-2 member.
            ''' </summary>
            Public Enum EP_16
                MetodaKasowa_1 = 1
                Inne_2 = 2
            End Enum

            Public Enum EP_17
                Samofakturowanie_1 = 1
                Inne_2 = 2
            End Enum

            Public Enum EP_18
                OdwrotneObciążenie_1 = 1
                Inne_2 = 2
            End Enum

            Public Enum EP_18A
                MechanizmPodzielonejPlatnosci_1 = 1
                Inne_2 = 2
            End Enum

            Public Enum EP_23
                Wybor_1 = 1
                Wybor_2 = 2
            End Enum

            ''' <summary>
            ''' Numbered 1 to 3, with no 0 member.
            ''' </summary>
            Public Enum ETypKorekty
                SkutekDataUjeciaFaPierwotnej = 1
                SkutekDataFaKorygujacej = 2
                SkutekDataInnaRozne = 3
            End Enum
        End Class

        ''' <summary>
        ''' Typed view over CKsefFa2BaseColl. The Overloads indexer hides the base one and casts
        ''' each stored item to CKsefFa2ElementValue, so reading an item of another type throws
        ''' InvalidCastException even though Add accepts any Object.
        ''' </summary>
        Public Class CKsefFa2CollWZ_ki
            Inherits CKsefFa2BaseColl

            Public Default Overloads Property Item(ByVal index As Integer) As CKsefFa2ElementValue
                Get
                    Return DirectCast(List(index), CKsefFa2ElementValue)
                End Get
                Set(value As CKsefFa2ElementValue)
                    List(index) = value
                End Set
            End Property

        End Class
    End Class

    ''' <summary>
    ''' Podmiot1 node; its WriteValueAsXml fixes the order of its children.
    ''' </summary>
    Public Class CKsefFa2Podmiot1
        Inherits CKsefFa2Element

        ''' <summary>
        ''' The constructor fixes the element name, so callers only set Value; PrefiksPodatnika is
        ''' created eagerly and always written, so an unset prefix still produces an element with no
        ''' text.
        ''' </summary>
        Public Class CKsefFa2Podmiot1PrefiksPodatnika
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("PrefiksPodatnika")
            End Sub
        End Class
        Public PrefiksPodatnika As CKsefFa2Podmiot1PrefiksPodatnika = New CKsefFa2Podmiot1PrefiksPodatnika

        Public Class CKsefFa2Podmiot1NrEORI
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("NrEORI")
            End Sub
        End Class
        ''' <summary>
        ''' Declared with the general CKsefFa2ElementValue type and Nothing by default; any instance
        ''' works here, and CKsefFa2Podmiot1NrEORI supplies the name NrEORI.
        ''' </summary>
        Public NrEORI As CKsefFa2ElementValue

        ''' <summary>
        ''' Fixed two-child identification block with NIP then Nazwa, both written even when empty;
        ''' CKsefFa2PodmiotUpowazniony reuses this type.
        ''' </summary>
        Public Class CKsefFa2Podmiot1DaneIdentyfikacyjne
            Inherits CKsefFa2Element
            Public NIP As CKsefFa2ElementValue = New CKsefFa2ElementValue("NIP")
            Public Nazwa As CKsefFa2ElementValue = New CKsefFa2ElementValue("Nazwa")
            Public Sub New()
                MyBase.New("DaneIdentyfikacyjne")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                NIP.WriteAsXml(writer)
                Nazwa.WriteAsXml(writer)
            End Sub
        End Class

        Public DaneIdentyfikacyjne As CKsefFa2Podmiot1DaneIdentyfikacyjne = New CKsefFa2Podmiot1DaneIdentyfikacyjne

        Public Adres As CKsefFa2Adres = New CKsefFa2Adres

        Public AdresKoresp As CKsefFa2AdresKoresp

        ''' <summary>
        ''' Each contact entry is written as its own element, under the name given to its
        ''' constructor; an empty collection writes nothing.
        ''' </summary>
        Public DaneKontaktowe As CKsefFa2DaneKontaktoweColl = New CKsefFa2DaneKontaktoweColl

        ''' <summary>
        ''' Holds an enum code in mvarValue and writes it as text; Visual Basic's conversion of a
        ''' boxed enum gives its number, so Podatnik_stan_upadlosci writes 3.
        ''' </summary>
        Public Class CKsefFa2Podmiot1StatusInfoPodatnika
            Inherits CKsefFa2BaseElement
            Public Sub New(lStrName As String)
                MyBase.New(lStrName)
            End Sub

            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                writer.WriteString(mvarValue)
            End Sub
            ''' <summary>
            ''' Typed accessor over the shared mvarValue that hides the base Object Value, so code
            ''' holding a CKsefFa2BaseElement reference sees the raw boxed value. Before any
            ''' assignment, CInt of Nothing yields 0, which is no named member.
            ''' </summary>
            Public Property Value As EKsefFa2Podmiot1StatusInfoPodatnika
                Get
                    Return CInt(mvarValue)
                End Get
                Set(value As EKsefFa2Podmiot1StatusInfoPodatnika)
                    mvarValue = value
                End Set
            End Property

            Public Enum EKsefFa2Podmiot1StatusInfoPodatnika
                Podatnik_post_likwidacyjne = 1
                Podatnik_postępowanie_restrukturyzacyjne = 2
                Podatnik_stan_upadlosci = 3
                Przedsiebiorstwo_w_spadku = 4
            End Enum
        End Class
        ''' <summary>
        ''' Optional: written last, and only when assigned.
        ''' </summary>
        Public StatusInfoPodatnika As CKsefFa2Podmiot1StatusInfoPodatnika

        Public Sub New()
            MyBase.New("Podmiot1")
        End Sub
        ''' <summary>
        ''' Writes the children in a fixed order: PrefiksPodatnika, optional NrEORI,
        ''' DaneIdentyfikacyjne, Adres, optional AdresKoresp, each contact entry, then optional
        ''' StatusInfoPodatnika. Reordering these calls reorders the output.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)

            PrefiksPodatnika.WriteAsXml(writer)

            If Not IsNothing(NrEORI) Then NrEORI.WriteAsXml(writer)

            DaneIdentyfikacyjne.WriteAsXml(writer)

            Adres.WriteAsXml(writer)

            If Not IsNothing(AdresKoresp) Then AdresKoresp.WriteAsXml(writer)

            DaneKontaktowe.WriteAsXml(writer)

            If Not IsNothing(StatusInfoPodatnika) Then StatusInfoPodatnika.WriteAsXml(writer)

        End Sub
    End Class

    ''' <summary>
    ''' Podmiot2 node, whose identification block is one of four interchangeable variants.
    ''' </summary>
    Public Class CKsefFa2Podmiot2
        Inherits CKsefFa2Element

        Public Class CKsefFa2Podmiot2NrEORI
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("NrEORI")
            End Sub
        End Class

        Public Class CKsefFa2Podmiot2NrKlienta
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("NrKlienta")
            End Sub
        End Class

        Public NrEORI As CKsefFa2Podmiot2NrEORI
        ''' <summary>
        ''' Nothing by default but written unconditionally, so a variant (Nip, NrVatUE, NrID or
        ''' BrakID) must be assigned before WriteAsXml, or the call throws NullReferenceException.
        ''' </summary>
        Public DaneIdentyfikacyjne As CKsefFa2Podmiot2DaneIdentyfikacyjneBase

        ''' <summary>
        ''' NIP is written even when unset, which gives an element with no text.
        ''' </summary>
        Public Class CKsefFa2Podmiot2DaneIdentyfikacyjneNip
            Inherits CKsefFa2Podmiot2DaneIdentyfikacyjneBase
            Public NIP As CKsefFa2ElementValue = New CKsefFa2ElementValue("NIP")

            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                NIP.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        Public Class CKsefFa2Podmiot2DaneIdentyfikacyjneNrVatUE
            Inherits CKsefFa2Podmiot2DaneIdentyfikacyjneBase
            Public KodUE As CKsefFa2ElementValue = New CKsefFa2ElementValue("KodUE")
            Public NrVatUE As CKsefFa2ElementValue = New CKsefFa2ElementValue("NrVatUE")
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                KodUE.WriteAsXml(writer)
                NrVatUE.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        ''' <summary>
        ''' Variant with a country code and an identifier; unlike its Podmiot3 counterpart, it
        ''' writes KodKraju even when the Value is Nothing.
        ''' </summary>
        Public Class CKsefFa2Podmiot2DaneIdentyfikacyjneNrID
            Inherits CKsefFa2Podmiot2DaneIdentyfikacyjneBase
            Public KodKraju As CKsefFa2ElementValue = New CKsefFa2ElementValue("KodKraju")
            Public NrID As CKsefFa2ElementValue = New CKsefFa2ElementValue("NrID")

            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                KodKraju.WriteAsXml(writer)
                NrID.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        ''' <summary>
        ''' BrakID is a flag element preset to Tak, so this variant writes 1 and then Nazwa.
        ''' </summary>
        Public Class CKsefFa2Podmiot2DaneIdentyfikacyjneBrakID
            Inherits CKsefFa2Podmiot2DaneIdentyfikacyjneBase
            Public BrakID As CKsefFa2ElementWybor1 = New CKsefFa2ElementWybor1("BrakID")

            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                BrakID.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        Public MustInherit Class CKsefFa2Podmiot2DaneIdentyfikacyjneBase
            Inherits CKsefFa2Element
            Public Nazwa As CKsefFa2ElementValue = New CKsefFa2ElementValue("Nazwa")
            Public Sub New()
                MyBase.New("DaneIdentyfikacyjne")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                ' The base call writes nothing. Every variant writes its own identifier first and
                ' then calls this, so Nazwa follows: NIP then Nazwa, or KodUE and NrVatUE then Nazwa.
                MyBase.WriteValueAsXml(writer)
                Nazwa.WriteAsXml(writer)
            End Sub


        End Class

        ''' <summary>
        ''' AdresKoresp, NrKlienta and IDNabywcy stay Nothing and are skipped unless assigned; Adres
        ''' and DaneKontaktowe are created eagerly, and the collection writes only the items it
        ''' holds.
        ''' </summary>
        Public AdresKoresp As CKsefFa2AdresKoresp
        Public Adres As CKsefFa2Adres = New CKsefFa2Adres
        Public DaneKontaktowe As CKsefFa2DaneKontaktoweColl = New CKsefFa2DaneKontaktoweColl
        Public NrKlienta As CKsefFa2Podmiot2NrKlienta
        Public IDNabywcy As CKsefFa2Podmiot2IDNabywcy

        Public Class CKsefFa2Podmiot2IDNabywcy
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("IDNabywcy")
            End Sub
        End Class

        Public Sub New()
            MyBase.New("Podmiot2")
        End Sub
        ''' <summary>
        ''' Child order: optional NrEORI, the required DaneIdentyfikacyjne variant, Adres, optional
        ''' AdresKoresp, the contact entries, then optional NrKlienta and IDNabywcy.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)

            If Not IsNothing(NrEORI) Then NrEORI.WriteAsXml(writer)
            DaneIdentyfikacyjne.WriteAsXml(writer)
            Adres.WriteAsXml(writer)
            If Not IsNothing(AdresKoresp) Then AdresKoresp.WriteAsXml(writer)
            DaneKontaktowe.WriteAsXml(writer)
            If Not IsNothing(NrKlienta) Then NrKlienta.WriteAsXml(writer)
            If Not IsNothing(IDNabywcy) Then IDNabywcy.WriteAsXml(writer)
        End Sub
    End Class


    ''' <summary>
    ''' Typed collection of Podmiot3 nodes; the hiding indexer uses DirectCast, so an item of
    ''' another type added through the Object-typed Add throws InvalidCastException when read here.
    ''' </summary>
    Public Class CKsefFa2Podmiot3Coll
        Inherits CKsefFa2BaseColl
        Public Default Overloads Property Item(ByVal index As Integer) As CKsefFa2Podmiot3
            Get
                Return DirectCast(List(index), CKsefFa2Podmiot3)
            End Get
            Set(value As CKsefFa2Podmiot3)
                List(index) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Podmiot3 node. Unlike Podmiot2, its identification block is optional, and it also carries a
    ''' role choice, an optional share and a customer number.
    ''' </summary>
    Public Class CKsefFa2Podmiot3
        Inherits CKsefFa2Element

        Public Class CKsefFa2Podmiot3NrEORI
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("NrEORI")
            End Sub
        End Class
        Public Class CKsefFa2Podmiot3NrKlienta
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("NrKlienta")
            End Sub
        End Class

        Public IDNabywcy As CKsefFa2Podmiot3IDNabywcy
        Public NrEORI As CKsefFa2Podmiot3NrEORI
        ''' <summary>
        ''' Optional here: a Nothing identification block is skipped, where Podmiot2 would throw.
        ''' </summary>
        Public DaneIdentyfikacyjne As CKsefFa2Podmiot3DaneIdentyfikacyjneBase
        Public Class CKsefFa2Podmiot3IDNabywcy
            Inherits CKsefFa2ElementValue
            Public Sub New()
                MyBase.New("IDNabywcy")
            End Sub
        End Class

        Public Class CKsefFa2Podmiot3DaneIdentyfikacyjneNip
            Inherits CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Public NIP As CKsefFa2ElementValue = New CKsefFa2ElementValue("NIP")

            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                NIP.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        ''' <summary>
        ''' Despite the Podmiot2 in its name, this class inherits the Podmiot3 base, so it writes
        ''' KodUE and NrVatUE and then writes Nazwa only when its Value is not Nothing.
        ''' </summary>
        Public Class CKsefFa2Podmiot2DaneIdentyfikacyjneNrVatUE
            Inherits CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Public KodUE As CKsefFa2ElementValue = New CKsefFa2ElementValue("KodUE")
            Public NrVatUE As CKsefFa2ElementValue = New CKsefFa2ElementValue("NrVatUE")
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                KodUE.WriteAsXml(writer)
                NrVatUE.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        ''' <summary>
        ''' KodKraju is skipped when its Value is Nothing, but an empty string is still written as
        ''' an element with no text.
        ''' </summary>
        Public Class CKsefFa2Podmiot3DaneIdentyfikacyjneNrID
            Inherits CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Public KodKraju As CKsefFa2ElementValue = New CKsefFa2ElementValue("KodKraju")
            Public NrID As CKsefFa2ElementValue = New CKsefFa2ElementValue("NrID")
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                If Not IsNothing(KodKraju.Value) Then KodKraju.WriteAsXml(writer)
                NrID.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)

            End Sub
        End Class

        Public Class CKsefFa2Podmiot3DaneIdentyfikacyjneBrakID
            Inherits CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Public BrakID As CKsefFa2ElementWybor1 = New CKsefFa2ElementWybor1("BrakID")
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                BrakID.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class
        ''' <summary>
        ''' Variant available only to Podmiot3: writes IDWew, then the optional Nazwa.
        ''' </summary>
        Public Class CKsefFa2Podmiot3DaneIdentyfikacyjneIDWew
            Inherits CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Public IDWew As CKsefFa2ElementValue = New CKsefFa2ElementValue("IDWew")
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                IDWew.WriteAsXml(writer)
                MyBase.WriteValueAsXml(writer)
            End Sub
        End Class

        ''' <summary>
        ''' Base for the Podmiot3 identification variants. Each variant writes its identifiers and
        ''' then calls this method, which adds Nazwa only when its Value is not Nothing, so an empty
        ''' string still produces a Nazwa element.
        ''' </summary>
        Public MustInherit Class CKsefFa2Podmiot3DaneIdentyfikacyjneBase
            Inherits CKsefFa2Element
            Public Nazwa As CKsefFa2ElementValue = New CKsefFa2ElementValue("Nazwa")
            Public Sub New()
                MyBase.New("DaneIdentyfikacyjne")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                MyBase.WriteValueAsXml(writer)
                If Not IsNothing(Nazwa.Value) Then Nazwa.WriteAsXml(writer)
            End Sub
        End Class

        Public AdresKoresp As CKsefFa2AdresKoresp
        Public Adres As CKsefFa2Adres = New CKsefFa2Adres
        Public DaneKontaktowe As CKsefFa2DaneKontaktoweColl = New CKsefFa2DaneKontaktoweColl

        ''' <summary>
        ''' Writes whatever is stored in mvarValue as text; it has no typed Value, so the base
        ''' Object Value is what sets it.
        ''' </summary>
        Public Class CKsefFa2Podmiot3RolaInna
            Inherits CKsefFa2BaseElement
            Public Sub New()
                MyBase.New("RolaInna")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                writer.WriteString(mvarValue)
            End Sub
        End Class

        ''' <summary>
        ''' Role element storing an ERola code; as with the status element, the enum is written as
        ''' its number, so Odbiorca writes 2.
        ''' </summary>
        Public Class CKsefFa2Podmiot3Rola
            Inherits CKsefFa2BaseElement
            Public Sub New()
                MyBase.New("Rola")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                writer.WriteString(mvarValue)
            End Sub
            Public Property Value As ERola
                Get
                    Return CInt(mvarValue)
                End Get
                Set(value As ERola)
                    mvarValue = value
                End Set
            End Property

            Public Enum ERola
                Faktor = 1
                Odbiorca = 2
                Podmiot_pierwotny = 3
                Dodatkowy_nabywca = 4
                Wystawca_faktury = 5
                Dokonujący_platnosci = 6
                JSM_wystawca = 7
                JSM_odbiorca = 8
                Czlonek_grupy_VAT_wystawca = 9
                Czlonek_grupy_VAT_odbiorca = 10
            End Enum
        End Class

        ''' <summary>
        ''' Either Rola is set, or both RolaInna and OpisRoli are: when Rola is Nothing, the writer
        ''' calls the other two unconditionally and throws NullReferenceException if either is
        ''' missing.
        ''' </summary>
        Public Rola As CKsefFa2Podmiot3Rola
        Public RolaInna As CKsefFa2ElementWybor1
        Public OpisRoli As CKsefFa2ElementValue

        ''' <summary>
        ''' A temporary wrapper built only inside WriteValueAsXml; the share itself is kept in the
        ''' plain Integer field Udzial.
        ''' </summary>
        Public Class CKsefFa2Podmiot3Udzial
            Inherits CKsefFa2BaseElement
            Public Sub New()
                MyBase.New("Udzial")
            End Sub
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                writer.WriteString(mvarValue)
            End Sub

            Public Property Value As Integer
                Get
                    Return CInt(mvarValue)
                End Get
                Set(value As Integer)
                    mvarValue = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' 0 means no share: the writer skips the element for 0 and writes any other value,
        ''' negative ones included.
        ''' </summary>
        Public Udzial As Integer = 0
        Public NrKlienta As CKsefFa2Podmiot3NrKlienta

        Public Sub New()
            MyBase.New("Podmiot3")
        End Sub
        ''' <summary>
        ''' Child order: optional IDNabywcy, NrEORI and DaneIdentyfikacyjne, then Adres, optional
        ''' AdresKoresp, the contact entries, the role choice, the share and optional NrKlienta. The
        ''' base call writes nothing.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            MyBase.WriteValueAsXml(writer)
            If Not IsNothing(IDNabywcy) Then IDNabywcy.WriteAsXml(writer)
            If Not IsNothing(NrEORI) Then NrEORI.WriteAsXml(writer)
            If Not IsNothing(DaneIdentyfikacyjne) Then DaneIdentyfikacyjne.WriteAsXml(writer)
            Adres.WriteAsXml(writer)
            If Not IsNothing(AdresKoresp) Then AdresKoresp.WriteAsXml(writer)
            DaneKontaktowe.WriteAsXml(writer)
            If Not IsNothing(Rola) Then
                Rola.WriteAsXml(writer)
            Else
                RolaInna.WriteAsXml(writer)
                OpisRoli.WriteAsXml(writer)
            End If
            ' A fresh element wraps the Integer on each write, so Udzial = 25 gives
            ' <Udzial>25</Udzial> through the text conversion of the boxed Integer.
            If Udzial <> 0 Then
                Dim lUdzial As CKsefFa2Podmiot3Udzial = New CKsefFa2Podmiot3Udzial
                lUdzial.Value = Udzial
                lUdzial.WriteAsXml(writer)
            End If
            If Not IsNothing(NrKlienta) Then NrKlienta.WriteAsXml(writer)
        End Sub
    End Class

    ''' <summary>
    ''' Plain data with no write method. NrEORI is a plain string here, the identification block
    ''' reuses the Podmiot1 type (NIP and Nazwa), and RolaPU defaults to Przedstawiciel_podatkowy
    ''' (3).
    ''' </summary>
    Public Class CKsefFa2PodmiotUpowazniony

        Public NrEORI As String = ""

        Public DaneIdentyfikacyjne As CKsefFa2Podmiot1.CKsefFa2Podmiot1DaneIdentyfikacyjne = New CKsefFa2Podmiot1.CKsefFa2Podmiot1DaneIdentyfikacyjne
        Public Adres As CKsefFa2Adres = New CKsefFa2Adres
        Public AdresKoresp As CKsefFa2AdresKoresp
        Public DaneKontaktowe As CKsefFa2DaneKontaktoweColl = New CKsefFa2DaneKontaktoweColl

        Public RolaPU As ERolaPodmiotuUpowaznionego = ERolaPodmiotuUpowaznionego.Przedstawiciel_podatkowy

        Public Enum ERolaPodmiotuUpowaznionego
            Organ_egzekucyjny = 1
            Komornik = 2
            Przedstawiciel_podatkowy = 3
        End Enum
    End Class

    ''' <summary>
    ''' A generic List, so unlike CKsefFa2BaseColl it cannot write its items.
    ''' </summary>
    Public Class CKsefFa2PodmiotUpowaznionyColl
        Inherits List(Of CKsefFa2PodmiotUpowazniony)
    End Class

    ''' <summary>
    ''' Contact entry whose element name comes from the constructor; Email and Telefon are both
    ''' always written, giving elements with no text when unset.
    ''' </summary>
    Public Class CKsefFa2DaneKontaktowe
        Inherits CKsefFa2BaseElement

        Public Email As CKsefFa2ElementValue = New CKsefFa2ElementValue("Email")
        Public Telefon As CKsefFa2ElementValue = New CKsefFa2ElementValue("Telefon")
        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
        End Sub
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            Email.WriteAsXml(writer)
            Telefon.WriteAsXml(writer)
        End Sub
    End Class

    ''' <summary>
    ''' Typed indexer over the base collection; reading an item that is not a CKsefFa2DaneKontaktowe
    ''' throws InvalidCastException.
    ''' </summary>
    Public Class CKsefFa2DaneKontaktoweColl
        Inherits CKsefFa2BaseColl
        Public Default Overloads Property Item(index As Integer) As CKsefFa2DaneKontaktowe
            Get
                Return CType(List(index), CKsefFa2DaneKontaktowe)
            End Get
            Set(value As CKsefFa2DaneKontaktowe)
                List(index) = value
            End Set
        End Property
    End Class

    Public Class CKsefFa2Adres
        Inherits CKsefFa2BaseAdres
        Public Sub New()
            MyBase.New("Adres")
        End Sub
    End Class

    Public Class CKsefFa2AdresKoresp
        Inherits CKsefFa2BaseAdres
        Public Sub New()
            MyBase.New("AdresKoresp")
        End Sub

    End Class
    ''' <summary>
    ''' The four address fields are created eagerly, so callers set Value directly without null
    ''' checks.
    ''' </summary>
    Public MustInherit Class CKsefFa2BaseAdres
        Inherits CKsefFa2Element
        Public KodKraju As CKsefFa2ElementValue = New CKsefFa2ElementValue("KodKraju")
        Public AdresL1 As CKsefFa2ElementValue = New CKsefFa2ElementValue("AdresL1")
        Public AdresL2 As CKsefFa2ElementValue = New CKsefFa2ElementValue("AdresL2")
        Public GLN As CKsefFa2ElementValue = New CKsefFa2ElementValue("GLN")

        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
        End Sub

        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            ' KodKraju and AdresL1 are always written; AdresL2 and GLN only when they hold text.
            ' Adres and AdresKoresp differ only in the element name.
            KodKraju.WriteAsXml(writer)
            AdresL1.WriteAsXml(writer)
            If Not String.IsNullOrEmpty(CStr(AdresL2.Value)) Then AdresL2.WriteAsXml(writer)
            If Not String.IsNullOrEmpty(CStr(GLN.Value)) Then GLN.WriteAsXml(writer)
        End Sub

    End Class

    ''' <summary>
    ''' Non-generic collection over CollectionBase that stores items as Object; subclasses add typed
    ''' indexers, and WriteAsXml treats every item as a CKsefFa2BaseElement.
    ''' </summary>
    Public MustInherit Class CKsefFa2BaseColl
        Inherits CollectionBase

        ''' <summary>
        ''' Accepts any Object and returns the new item's index from the underlying list, such as 0
        ''' for the first item; the type is only checked later, when the item is read or written.
        ''' </summary>
        Public Function Add(item As Object) As Integer
            Return List.Add(item)
        End Function

        ''' <summary>
        ''' Removes by position and shifts later items down; an index outside 0 to Count - 1 throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub Remove(index As Integer)
            List.RemoveAt(index)
        End Sub

        ''' <summary>
        ''' Protected, so only subclasses can be created.
        ''' </summary>
        Protected Sub New()

        End Sub

        ''' <summary>
        ''' Base indexer typed as CKsefFa2BaseElement; subclasses hide it with narrower types.
        ''' </summary>
        Public Default Property Item(ByVal index As Integer) As CKsefFa2BaseElement
            Get
                Return DirectCast(List(index), CKsefFa2BaseElement)
            End Get
            Set(value As CKsefFa2BaseElement)
                List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Writes the items in insertion order with no enclosing element, and an empty collection
        ''' writes nothing. The typed loop variable casts each item, so any item that is not an
        ''' element throws InvalidCastException.
        ''' </summary>
        Public Sub WriteAsXml(writer As Xml.XmlWriter)

            Dim lItem As CKsefFa2BaseElement
            For Each lItem In Me
                lItem.WriteAsXml(writer)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' Root of every writable node: it holds the element name and an untyped value shared by the
    ''' typed Value properties in subclasses.
    ''' </summary>
    Public MustInherit Class CKsefFa2BaseElement

        ''' <summary>
        ''' Field initializers run before the constructor body, so the empty initial Name is applied
        ''' first and then replaced by lStrName.
        ''' </summary>
        Public Sub New(lStrName As String)
            Name = lStrName
        End Sub
        Public Name As String = ""
        ''' <summary>
        ''' Backing store for all subclass Value properties; depending on the subclass it holds
        ''' strings, enums, integers or dates.
        ''' </summary>
        Protected mvarValue As Object = Nothing

        Protected MustOverride Sub WriteValueAsXml(writer As Xml.XmlWriter)
        ''' <summary>
        ''' Hook checked by WriteAsXml; an override that returns False drops the whole element, tags
        ''' included.
        ''' </summary>
        Protected Overridable Function WriteElement() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Subclasses write only the content between the start and end tags, so the element is
        ''' always closed, even when WriteValueAsXml writes nothing.
        ''' </summary>
        Public Sub WriteAsXml(writer As Xml.XmlWriter)
            If WriteElement() Then
                writer.WriteStartElement(Name)
                WriteValueAsXml(writer)
                writer.WriteEndElement()
            End If
        End Sub

        ''' <summary>
        ''' Untyped access to mvarValue; subclasses that declare their own Value hide this property
        ''' but share its storage.
        ''' </summary>
        Public Property Value As Object
            Get
                Return mvarValue
            End Get
            Set(value As Object)
                mvarValue = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Container node with no content of its own. Subclasses call its empty WriteValueAsXml from
    ''' their overrides, and an instance used directly writes an empty element.
    ''' </summary>
    Public Class CKsefFa2Element
        Inherits CKsefFa2BaseElement
        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
        End Sub

        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
        End Sub
    End Class

    Public Class CKsefFa2ElementValue
        Inherits CKsefFa2BaseElement
        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
        End Sub
        ''' <summary>
        ''' Value becomes text through Visual Basic's runtime string conversion, which follows the
        ''' current culture for numbers; Nothing converts to no text and leaves an empty element.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            writer.WriteString(Value)
        End Sub
    End Class

    Public Class CKsefFa2ElementValueDateTime
        Inherits CKsefFa2BaseElement
        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
        End Sub
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            ' The T is copied literally and no offset or fraction is written: 5 March 2024
            ' 14:07:09 becomes 2024-03-05T14:07:09. The invariant culture is used, so the output
            ' does not depend on the thread culture.
            writer.WriteString(Value.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        End Sub

        ''' <summary>
        ''' Typed Date view of mvarValue that hides the base Object Value.
        ''' </summary>
        Public Property Value As Date
            Get
                Return CDate(mvarValue)
            End Get
            Set(value As Date)
                mvarValue = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Flag element whose only enum member is Tak = 1; the constructor presets it, so an instance
    ''' writes 1 unless mvarValue is changed through the base Object Value.
    ''' </summary>
    Public Class CKsefFa2ElementWybor1
        Inherits CKsefFa2BaseElement

        Public Sub New(lStrName As String)
            MyBase.New(lStrName)
            Value = EKsefFa2Wybor1.Tak
        End Sub
        ''' <summary>
        ''' mvarValue holds the boxed enum, and its conversion to text gives the number 1.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            writer.WriteString(mvarValue)
        End Sub

        Public Property Value As EKsefFa2Wybor1
            Get
                Return CInt(mvarValue)
            End Get
            Set(value As EKsefFa2Wybor1)
                mvarValue = value
            End Set
        End Property

        Public Enum EKsefFa2Wybor1
            Tak = 1
        End Enum
    End Class

    ''' <summary>
    ''' Two-choice element; unlike CKsefFa2ElementWybor1, the constructor sets no value, so an
    ''' instance written before assignment has no text, and its Value reads as 0.
    ''' </summary>
    Public Class CKsefFa2ElementWybor1_2
        Inherits CKsefFa2BaseElement
        Public Sub New(lStrName As String)
            MyBase.New(lStrName)

        End Sub
        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
            writer.WriteString(mvarValue)
        End Sub
        Public Property Value As CKsefFa2Wybor1_2
            Get
                Return CInt(mvarValue)
            End Get
            Set(value As CKsefFa2Wybor1_2)
                mvarValue = value
            End Set
        End Property
        Public Enum CKsefFa2Wybor1_2
            Wybor_1 = 1
            Wybor_2 = 2
        End Enum
    End Class
End Class
