' Builds parts of an XML document whose form code is JPK_VAT, as element classes layered on the
' PVXML element types, with each element placed under the tns prefix. TNaglowek assembles the
' header from the form code, fixed variant, creation time, purpose, office code, year and month.
' Podmiot1 and OsobaNiefizyczna fill the taxpayer block from the application configuration. The
' control and value types name elements that callers fill and append.
Namespace JPK_V7_2
''' <summary>
''' Fixes the element name KodFormularza, so subclasses only supply the value and namespace.
''' </summary>
Public MustInherit Class CBaseKodFormularza : Inherits torlerel.PVXML.CXmlElementString
    Public Sub New(ByVal lStrValue As String, ByVal lStrNamespace As String)
        MyBase.New("KodFormularza", lStrValue, lStrNamespace)
    End Sub
End Class

''' <summary>
''' The value is always JPK_VAT; the system code and schema version arrive as attributes from the
''' caller.
''' </summary>
Public Class KodFormularza : Inherits CBaseKodFormularza
    Public Sub New(ByVal lStrKodSystemowy As String, ByVal lStrWersjaSchemy As String)
        MyBase.New("JPK_VAT", "tns")
        MyBase.Attribs.Add(New torlerel.PVXML.CXmlElementAttrib("kodSystemowy", lStrKodSystemowy))
        MyBase.Attribs.Add(New torlerel.PVXML.CXmlElementAttrib("wersjaSchemy", lStrWersjaSchemy))
    End Sub
End Class

Public Class TNaglowek : Inherits torlerel.PVXML.CBaseXmlElement
    ''' <summary>
    ''' Children are appended in a fixed sequence, each under the tns prefix. WariantFormularza is
    ''' always "2", and Rok and Miesiac are written as given, without range checks.
    ''' </summary>
    Public Sub New(ByVal lStrKodSystemowy As String, ByVal lStrWersjaSchemy As String, ByVal lStrCelZlozenia As String, ByVal lStrKodUS As String, ByVal lRok As Integer, ByVal lMiesiac As Integer)
        MyBase.New("Naglowek", "tns")
        MyBase.AppendChild(New KodFormularza(lStrKodSystemowy, lStrWersjaSchemy))
        MyBase.AppendChild(New torlerel.PVXML.CXmlElementString("WariantFormularza", "2", "tns"))
        ' The creation time is taken when the header object is built, not when the XML is written.
        MyBase.AppendChild(New TDataCzas("DataWytworzeniaJPK", Now, "tns"))
        ' The purpose arrives as text and is converted with CInt, so "1" becomes 1 and non-numeric
        ' text throws. The element also carries the attribute poz="P_7".
        Dim lObjCelZlozenia As torlerel.PVXML.CBaseXmlElement = New torlerel.PVXML.CXmlElementInt32("CelZlozenia", CInt(lStrCelZlozenia), "tns")
        lObjCelZlozenia.Attribs.Add(New torlerel.PVXML.CXmlElementAttrib("poz", "P_7"))
        MyBase.AppendChild(lObjCelZlozenia)
        MyBase.AppendChild(New torlerel.PVXML.CXmlElementString("KodUrzedu", lStrKodUS, "tns"))
        MyBase.AppendChild(New torlerel.PVXML.CXmlElementInt32("Rok", lRok, "tns"))
        MyBase.AppendChild(New torlerel.PVXML.CXmlElementInt32("Miesiac", lMiesiac, "tns"))
    End Sub
End Class

''' <summary>
''' The subject carries the attribute rola="Podatnik" and holds a single OsobaNiefizyczna built from
''' configuration.
''' </summary>
Public Class Podmiot1 : Inherits torlerel.PVXML.CBaseXmlElement
    Public Sub New()
        MyBase.New("Podmiot1", "tns")
        MyBase.Attribs.Add(New torlerel.PVXML.CXmlElementAttrib("rola", "Podatnik"))
        MyBase.Elements.Add(New OsobaNiefizyczna)
    End Sub
End Class

Public Class OsobaNiefizyczna : Inherits torlerel.PVXML.CBaseXmlElement
    Public Sub New()
        MyBase.New("OsobaNiefizyczna", "tns")
        ' Hyphens are stripped from the configured tax number, so "123-456-78-90" is written as
        ' "1234567890".
        MyBase.Elements.Add(New torlerel.PVXML.CXmlElementString("NIP", ObjApp.Config.FirmaNip.Replace("-", ""), "tns"))
        MyBase.Elements.Add(New torlerel.PVXML.CXmlElementString("PelnaNazwa", ObjApp.Config.FirmaNazwa, "tns"))
        ' The e-mail element is always written, even when empty after trimming. The phone element
        ' is omitted when the trimmed phone is blank.
        MyBase.Elements.Add(New torlerel.PVXML.CXmlElementString("Email", Trim(ObjApp.Config.FirmaEMail), "tns"))
        If Trim(ObjApp.Config.FirmaTelefonPod) <> "" Then
            MyBase.Elements.Add(New torlerel.PVXML.CXmlElementString("Telefon", Trim(ObjApp.Config.FirmaTelefonPod), "tns"))
        End If
    End Sub
End Class

''' <summary>
''' The count and the tax total are created without values; callers set them once the rows are
''' known.
''' </summary>
Public Class SprzedazCtrl : Inherits torlerel.PVXML.CBaseXmlElement
    Public Sub New()
        MyBase.New("SprzedazCtrl", "tns")
        MyBase.Elements.Add(New TNaturalnyJPK("LiczbaWierszySprzedazy", "tns"))
        MyBase.Elements.Add(New TKwotowyJPK("PodatekNalezny", "tns"))
    End Sub
End Class

Public Class ZakupCtrl : Inherits torlerel.PVXML.CBaseXmlElement
    Public Sub New()
        MyBase.New("ZakupCtrl", "tns")
        MyBase.Elements.Add(New TNaturalnyJPK("LiczbaWierszyZakupow", "tns"))
        MyBase.Elements.Add(New TKwotowyJPK("PodatekNaliczony", "tns"))
    End Sub
End Class

Public Class TZnakowyJPK : Inherits torlerel.PVXML.CXmlElementString
    Public Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Public Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrValue, lStrNameSpace)
    End Sub

    Public Overrides Function XMLValue() As String
        ' A value longer than 256 characters is cut to its first 256 rather than rejected, before
        ' the base class wraps it in CDATA, so the wrapper is never cut. Shorter values pass
        ' unchanged.
        Dim lStrValue As String = Value
        If Len(lStrValue) <= 256 Then Return MyBase.XMLValue
        ' The full value is swapped out only for the base call and restored in Finally, so Value
        ' keeps all its characters afterwards even if the base throws. A 300-character value
        ' yields 256 characters in the output, and Value still holds 300.
        Value = Left(lStrValue, 256)
        Try
            Return MyBase.XMLValue
        Finally
            Value = lStrValue
        End Try
    End Function
End Class

Public Class TKwotowyJPK : Inherits torlerel.PVXML.CXmlElementDecimal
    Public Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
End Class

Public Class TNaturalnyJPK : Inherits torlerel.PVXML.CXmlElementInt32
    Public Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
End Class

Public Class TDataCzas : Inherits torlerel.PVXML.CXmlElementDateTime
    Public Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lDataCzas As DateTime, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        MyBase.Value = lDataCzas
    End Sub
End Class

Public Class TData : Inherits torlerel.PVXML.CXmlElementDate
    Public Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
    Public Sub New(ByVal lStrElementName As String, ByVal lData As DateTime, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        ' Only the date part is kept, so 14:30 on a given day becomes midnight of that day;
        ' TDataCzas keeps the time.
        MyBase.Value = lData.Date
    End Sub
End Class

End Namespace
