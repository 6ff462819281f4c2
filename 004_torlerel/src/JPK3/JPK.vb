' Builds the element tree of a JPK_VAT (3) XML document from PVXML nodes. The tree holds a header
' with the form code and its attributes, the reporting company read from ObjApp.Config, sales and
' purchase rows, and a control block for each kind of row. Each class adds its children in its
' constructor, and that order is the output order, because serialization walks Elements in
' insertion order. Leaves start with neutral values (0, 0.00, empty text, or a date that renders
' empty). The caller sets them by name through the default Item property before saving. Every
' element built here gets the tns prefix.
Imports torlerel.PVXML

Namespace JPK3
Public Class KodFormularza
    Inherits CBaseKodFormularza

    Sub New()
        ' Attributes are written inside the start tag in the order they are added, so wersjaSchemy
        ' always comes before kodSystemowy.
        MyBase.New("JPK_VAT", "tns")
        Attribs.Add(New CXmlElementAttrib("wersjaSchemy", "1-1"))
        Attribs.Add(New CXmlElementAttrib("kodSystemowy", "JPK_VAT (3)"))
    End Sub
End Class

''' <summary>
''' The header's child order is fixed by these Add calls, and the serializer writes it unchanged.
''' </summary>
Public Class TNaglowek
    Inherits CBaseXmlElement

    Sub New()
        MyBase.New("Naglowek", "tns")
        Elements.Add(New KodFormularza())
        Elements.Add(New CXmlElementString("WariantFormularza", "3", "tns"))
        ' CelZlozenia starts at 0 and stays 0 unless the caller overwrites it.
        Elements.Add(New CXmlElementInt32("CelZlozenia", 0, "tns"))
        ' The creation timestamp is taken when the header object is constructed, not when the file
        ' is saved. It is written to the second, without fractions.
        Elements.Add(New TDataCzas("DataWytworzeniaJPK", Now, "tns"))
        ' DataOd and DataDo start at DateTime.MinValue, which TData writes as an empty element
        ' until the caller sets a real date.
        Elements.Add(New TData("DataOd", "tns"))
        Elements.Add(New TData("DataDo", "tns"))
        Elements.Add(New CXmlElementString("NazwaSystemu", "Pro Norsarix Księgowość SM/WM", "tns"))
    End Sub
End Class

Public Class Podmiot1
    Inherits CBaseXmlElement

    Sub New()
        MyBase.New("Podmiot1", "tns")
        ' Hyphens are removed from the configured NIP, so "123-456-78-90" is written as
        ' "1234567890".
        Elements.Add(New CXmlElementString("NIP", ObjApp.Config.FirmaNip.Replace("-", ""), "tns"))
        Elements.Add(New CXmlElementString("PelnaNazwa", ObjApp.Config.FirmaNazwa, "tns"))
        ' Email is added only when the trimmed address is not blank, so a blank setting leaves out
        ' the element instead of writing it empty. The stored value is the trimmed one.
        If Not Trim(ObjApp.Config.FirmaEMail) = "" Then
            Elements.Add(New CXmlElementString("Email", Trim(ObjApp.Config.FirmaEMail), "tns"))
        End If
    End Sub
End Class

''' <summary>
''' The control block starts with a row count of 0 and a tax sum of 0.00; the caller must fill in
''' both values.
''' </summary>
Public Class SprzedazCtrl
    Inherits CBaseXmlElement
    Sub New()
        MyBase.New("SprzedazCtrl", "tns")
        Elements.Add(New TNaturalnyJPK("LiczbaWierszySprzedazy", "tns"))
        Elements.Add(New TKwotowyJPK("PodatekNalezny", "tns"))
    End Sub
End Class


Public Class ZakupCtrl
    Inherits CBaseXmlElement
    Sub New()
        MyBase.New("ZakupCtrl", "tns")
        Elements.Add(New TNaturalnyJPK("LiczbaWierszyZakupow", "tns"))
        Elements.Add(New TKwotowyJPK("PodatekNaliczony", "tns"))
    End Sub
End Class

''' <summary>
''' One sales row. All 30 amount fields K_10 to K_39 are always present and start at 0.00, so an
''' unused field is written as 0.00 rather than left out.
''' </summary>
Public Class SprzedazWiersz
    Inherits CBaseXmlElement

    Sub New()
        MyBase.New("SprzedazWiersz", "tns")
        Elements.Add(New TNaturalnyJPK("LpSprzedazy", "tns"))
        ' The text fields start as empty strings and are written as empty elements.
        Elements.Add(New TZnakowyJPK("NrKontrahenta", "", "tns"))
        Elements.Add(New TZnakowyJPK("NazwaKontrahenta", "", "tns"))
        Elements.Add(New TZnakowyJPK("AdresKontrahenta", "", "tns"))
        Elements.Add(New TZnakowyJPK("DowodSprzedazy", "", "tns"))
        Elements.Add(New TData("DataWystawienia", "tns"))
        Elements.Add(New TData("DataSprzedazy", "tns"))
        Elements.Add(New TKwotowyJPK("K_10", "tns"))
        Elements.Add(New TKwotowyJPK("K_11", "tns"))
        Elements.Add(New TKwotowyJPK("K_12", "tns"))
        Elements.Add(New TKwotowyJPK("K_13", "tns"))
        Elements.Add(New TKwotowyJPK("K_14", "tns"))
        Elements.Add(New TKwotowyJPK("K_15", "tns"))
        Elements.Add(New TKwotowyJPK("K_16", "tns"))
        Elements.Add(New TKwotowyJPK("K_17", "tns"))
        Elements.Add(New TKwotowyJPK("K_18", "tns"))
        Elements.Add(New TKwotowyJPK("K_19", "tns"))
        Elements.Add(New TKwotowyJPK("K_20", "tns"))
        Elements.Add(New TKwotowyJPK("K_21", "tns"))
        Elements.Add(New TKwotowyJPK("K_22", "tns"))
        Elements.Add(New TKwotowyJPK("K_23", "tns"))
        Elements.Add(New TKwotowyJPK("K_24", "tns"))
        Elements.Add(New TKwotowyJPK("K_25", "tns"))
        Elements.Add(New TKwotowyJPK("K_26", "tns"))
        Elements.Add(New TKwotowyJPK("K_27", "tns"))
        Elements.Add(New TKwotowyJPK("K_28", "tns"))
        Elements.Add(New TKwotowyJPK("K_29", "tns"))
        Elements.Add(New TKwotowyJPK("K_30", "tns"))
        Elements.Add(New TKwotowyJPK("K_31", "tns"))
        Elements.Add(New TKwotowyJPK("K_32", "tns"))
        Elements.Add(New TKwotowyJPK("K_33", "tns"))
        Elements.Add(New TKwotowyJPK("K_34", "tns"))
        Elements.Add(New TKwotowyJPK("K_35", "tns"))
        Elements.Add(New TKwotowyJPK("K_36", "tns"))
        Elements.Add(New TKwotowyJPK("K_37", "tns"))
        Elements.Add(New TKwotowyJPK("K_38", "tns"))
        Elements.Add(New TKwotowyJPK("K_39", "tns"))
    End Sub

    ''' <summary>
    ''' The name must match a child exactly. For an unknown name, Item returns Nothing and this
    ''' call throws NullReferenceException.
    ''' </summary>
    Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
        ' Item returns the base CBaseXmlElement, so this reads the untyped Value, which holds a
        ' boxed Decimal for the amount fields. A text child such as NrKontrahenta holding ""
        ' cannot be converted and throws InvalidCastException.
        Return CType(Item(lStrFieldName).Value, Decimal)
    End Function
End Class

''' <summary>
''' One purchase row, with the eight amount fields K_43 to K_50, all starting at 0.00.
''' </summary>
Public Class ZakupWiersz
    Inherits CBaseXmlElement

    Sub New()
        MyBase.New("ZakupWiersz", "tns")
        Elements.Add(New TNaturalnyJPK("LpZakupu", "tns"))
        Elements.Add(New TZnakowyJPK("NrDostawcy", "", "tns"))
        Elements.Add(New TZnakowyJPK("NazwaDostawcy", "", "tns"))
        Elements.Add(New TZnakowyJPK("AdresDostawcy", "", "tns"))
        Elements.Add(New TZnakowyJPK("DowodZakupu", "", "tns"))
        Elements.Add(New TData("DataZakupu", "tns"))
        Elements.Add(New TData("DataWplywu", "tns"))
        Elements.Add(New TKwotowyJPK("K_43", "tns"))
        Elements.Add(New TKwotowyJPK("K_44", "tns"))
        Elements.Add(New TKwotowyJPK("K_45", "tns"))
        Elements.Add(New TKwotowyJPK("K_46", "tns"))
        Elements.Add(New TKwotowyJPK("K_47", "tns"))
        Elements.Add(New TKwotowyJPK("K_48", "tns"))
        Elements.Add(New TKwotowyJPK("K_49", "tns"))
        Elements.Add(New TKwotowyJPK("K_50", "tns"))
    End Sub

    Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
        ' Works like the sales row version: GetDecFieldValue("K_45") returns the stored Decimal,
        ' and a name that is not a child fails before the conversion.
        Return CType(Item(lStrFieldName).Value, Decimal)
    End Function
End Class

Public Class TZnakowyJPK
    Inherits CXmlElementString
    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrValue, lStrNameSpace)
    End Sub

    ''' <summary>
    ''' Caps the value at 256 characters. The cap applies to the value before the base class
    ''' escapes it, so escaping and a CDATA wrapper do not count toward the limit.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        ' Value here is CXmlElementString's String property. The original text is kept in a local
        ' so it can be restored after serialization.
        Dim lStrValue As String = CStr(Value)
        If lStrValue IsNot Nothing AndAlso Len(lStrValue) > 256 Then
            ' The base XMLValue reads the stored field directly, so the value is shortened in
            ' place for the call and restored in Finally. A 300-character value is written as its
            ' first 256 characters and remains 300 characters on the object. Both the string and
            ' the stream output paths call XMLValue, so both apply the cap.
            Value = Left(lStrValue, 256)
            Try
                Return MyBase.XMLValue()
            Finally
                Value = lStrValue
            End Try
        End If
        Return MyBase.XMLValue()
    End Function
End Class

''' <summary>
''' Amount field. It is written with exactly two decimals and a dot, using CXmlElementDecimal
''' formatting.
''' </summary>
Public Class TKwotowyJPK
    Inherits CXmlElementDecimal

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
End Class

''' <summary>
''' Count or ordinal field. It starts at 0 and is written as a plain integer.
''' </summary>
Public Class TNaturalnyJPK
    Inherits CXmlElementInt32
    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub
End Class

Public Class TDataCzas
    Inherits CXmlElementDateTime

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub

    ''' <summary>
    ''' Sets the timestamp at construction; the parameterless overloads leave DateTime.MinValue.
    ''' </summary>
    Sub New(ByVal lStrElementName As String, ByVal lDataCzas As Date, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = lDataCzas
    End Sub
End Class

Public Class TData
    Inherits CXmlElementDate

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lData As Date, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        ' Only the date part is kept. The base setter also strips the time, so any time of day is
        ' lost.
        Value = lData.Date
    End Sub
End Class

End Namespace
