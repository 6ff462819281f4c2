Namespace JPK_V7
''' <summary>
''' Header of JPK_V7M (1) / JPK_V7K (1): the same elements as the later variants, with
''' WariantFormularza 1.
''' </summary>
Public Class TNaglowek
  Inherits PVXML.CBaseXmlElement

  ''' <summary>
  ''' Builds the header element by appending its children in call order: form code with schema
  ''' version, variant, a creation timestamp taken from Now at construction, CelZlozenia carrying a
  ''' poz attribute of P_7, office code, year and month. CInt converts the purpose text, so
  ''' non-numeric input throws InvalidCastException before the office, year and month are added.
  ''' </summary>
  Public Sub New(lStrKodSystemowy As String, lStrWersjaSchemy As String, lStrCelZlozenia As String, lStrKodUS As String, lRok As Integer, lMiesiac As Integer)
    MyBase.New("Naglowek", "tns")
    AppendChild(New JPK_V7_2.KodFormularza(lStrKodSystemowy, lStrWersjaSchemy))
    AppendChild(New PVXML.CXmlElementString("WariantFormularza", "1", "tns"))
    AppendChild(New JPK_V7_2.TDataCzas("DataWytworzeniaJPK", Now, "tns"))
    Dim lObjCelZlozenia As PVXML.CBaseXmlElement = New PVXML.CXmlElementInt32("CelZlozenia", CInt(lStrCelZlozenia), "tns")
    lObjCelZlozenia.Attribs.Add(New PVXML.CXmlElementAttrib("poz", "P_7"))
    AppendChild(lObjCelZlozenia)
    AppendChild(New PVXML.CXmlElementString("KodUrzedu", lStrKodUS, "tns"))
    AppendChild(New PVXML.CXmlElementInt32("Rok", lRok, "tns"))
    AppendChild(New PVXML.CXmlElementInt32("Miesiac", lMiesiac, "tns"))
  End Sub
End Class
End Namespace
