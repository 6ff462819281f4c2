' Assembles the header, taxpayer and control-sum parts of a JPK_VAT document from the generic
' element classes. Each class holds its children as public fields in namespace "tns" and builds
' its content by joining their XMLString in a fixed order, which is the order they appear in the
' output. Default values are set by field initializers and constructors; the reporting dates and
' the control sums must be assigned by callers before rendering.
Imports torlerel.JPK
Namespace JPK_VAT
    Public Class TNaglowek
        Inherits CBaseJpkElement

        ''' <summary>
        ''' Field initializers run before the constructor body, so KodUrzedu and the other children
        ''' exist when New assigns their values.
        ''' </summary>
        Public KodFormularza As New CJpkKodFormularza
        Public WariantFormularza As New CJpkElementString("WariantFormularza", "1", "tns")
        Public CelZlozenia As New CJpkElementInt32("CelZlozenia", "tns")
        Public DataWytworzeniaJPK As New TDataCzas("DataWytworzeniaJPK", "tns")
        ''' <summary>
        ''' DataOd and DataDo start unset, so they render as empty elements until a caller assigns
        ''' them.
        ''' </summary>
        Public DataOd As New TData("DataOd", "tns")
        Public DataDo As New TData("DataDo", "tns")
        Public DomyslnyKodWaluty As New CJpkElementString("DomyslnyKodWaluty", "PLN", "tns")
        Public KodUrzedu As New CJpkElementString("KodUrzedu", "", "tns")

        Public Sub New()
            MyBase.new("Naglowek", "tns")
            CelZlozenia.Value = 1
            ' Stamped when the header object is created, not when the XML is produced.
            DataWytworzeniaJPK.Value = Now
            KodUrzedu.Value = ObjApp.Config.FirmaUrzadSkarbowy
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & KodFormularza.XMLString
            lStrXML = lStrXML & WariantFormularza.XMLString
            lStrXML = lStrXML & CelZlozenia.XMLString
            lStrXML = lStrXML & DataWytworzeniaJPK.XMLString
            lStrXML = lStrXML & DataOd.XMLString
            lStrXML = lStrXML & DataDo.XMLString
            lStrXML = lStrXML & DomyslnyKodWaluty.XMLString
            lStrXML = lStrXML & KodUrzedu.XMLString
            XMLValue = lStrXML
        End Function
    End Class

    Public Class CJpk_Vat_Podmiot1
        Inherits CBaseJpkElement

        ''' <summary>
        ''' Both parts read their values from ObjApp.Config when this object is created.
        ''' </summary>
        Public IdentyfikatorPodmiotu As New TIdentyfikatorOsobyNiefizycznej("IdentyfikatorPodmiotu", "tns")
        Public AdresPodmiotu As New TAdresPolski("AdresPodmiotu", "tns")

        Public Sub New()
            MyBase.new("Podmiot1", "tns")
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & IdentyfikatorPodmiotu.XMLString
            lStrXML = lStrXML & AdresPodmiotu.XMLString
            XMLValue = lStrXML
        End Function
    End Class

    Public Class CJpk_Vat_SprzedazCtrl
        Inherits CBaseJpkElement

        ''' <summary>
        ''' Both start at zero and render as "0" and "0.00" unless callers set them after counting
        ''' the sales rows.
        ''' </summary>
        Public LiczbaWierszySprzedazy As New TNaturalnyJPK("LiczbaWierszySprzedazy", "tns")
        Public PodatekNalezny As New TKwotowyJPK("PodatekNalezny", "tns")

        Public Sub New()
            MyBase.new("SprzedazCtrl", "tns")
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & LiczbaWierszySprzedazy.XMLString
            lStrXML = lStrXML & PodatekNalezny.XMLString
            XMLValue = lStrXML
        End Function
    End Class

    Public Class CJpk_Vat_ZakupCtrl
        Inherits CBaseJpkElement

        ''' <summary>
        ''' Like the sales control, these default to "0" and "0.00" until callers fill them from the
        ''' purchase rows.
        ''' </summary>
        Public LiczbaWierszyZakupow As New TNaturalnyJPK("LiczbaWierszyZakupow", "tns")
        Public PodatekNaliczony As New TKwotowyJPK("PodatekNaliczony", "tns")

        Public Sub New()
            MyBase.new("ZakupCtrl", "tns")
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & LiczbaWierszyZakupow.XMLString
            lStrXML = lStrXML & PodatekNaliczony.XMLString
            XMLValue = lStrXML
        End Function
    End Class

End Namespace
