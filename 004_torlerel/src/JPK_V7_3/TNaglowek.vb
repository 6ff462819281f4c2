' Appends the header children in a fixed order: the form code, variant "3", the creation time, the
' purpose, the office code, the year and the month.
Namespace JPK_V7_3
Public Class TNaglowek
  Inherits PVXML.CBaseXmlElement


  Public Sub New(lStrKodSystemowy As String, lStrWersjaSchemy As String, lStrCelZlozenia As String, lStrKodUS As String, lRok As Integer, lMiesiac As Integer)
    MyBase.New("Naglowek", "tns")
    AppendChild(New KodFormularza(lStrKodSystemowy, lStrWersjaSchemy))
    AppendChild(New PVXML.CXmlElementString("WariantFormularza", "3", "tns"))
    AppendChild(New TDataCzas("DataWytworzeniaJPK", Now, "tns"))
    ' CInt turns the purpose text into a number, so "1" becomes 1 and text such as "A" raises an
    ' exception; the element also gets the attribute poz with the value P_7.
    Dim lObjCelZlozenia As PVXML.CBaseXmlElement = New PVXML.CXmlElementInt32("CelZlozenia", CInt(lStrCelZlozenia), "tns")
    lObjCelZlozenia.Attribs.Add(New PVXML.CXmlElementAttrib("poz", "P_7"))
    AppendChild(lObjCelZlozenia)
    AppendChild(New PVXML.CXmlElementString("KodUrzedu", lStrKodUS, "tns"))
    AppendChild(New PVXML.CXmlElementInt32("Rok", lRok, "tns"))
    AppendChild(New PVXML.CXmlElementInt32("Miesiac", lMiesiac, "tns"))
  End Sub
End Class
End Namespace
