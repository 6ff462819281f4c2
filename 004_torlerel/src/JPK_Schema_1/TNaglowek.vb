' Builds the Naglowek header element. It contains the form code with its schema attributes, fixed
' variant, purpose and currency values, a creation timestamp, an unset date range and the tax
' office code from configuration.
Namespace JPK_Schema_1
Public Class TNaglowek : Inherits PVXML.CBaseXmlElement
  Public Sub New(ByVal lStrKodFormularza As String, ByVal lStrKodSystemowy As String)
    MyBase.New("Naglowek", "")
    Elements.Add(New KodFormularza(lStrKodFormularza, lStrKodSystemowy))
    Elements.Add(New PVXML.CXmlElementString("WariantFormularza", "1", ""))
    Elements.Add(New PVXML.CXmlElementInt32("CelZlozenia", 1, ""))
    ' Now is captured when the header is constructed, not when it is serialized.
    Elements.Add(New TDataCzas("DataWytworzeniaJPK", Now, ""))
    ' DataOd and DataDo are created without a value here.
    Elements.Add(New TData("DataOd"))
    Elements.Add(New TData("DataDo"))
    Elements.Add(New PVXML.CXmlElementString("DomyslnyKodWaluty", "PLN", ""))
    Elements.Add(New PVXML.CXmlElementString("KodUrzedu", MdlMain.ObjApp.Config.FirmaUrzadSkarbowyKod, ""))
  End Sub
End Class

#Region "Podtypy"
'Typ TKodFormularzaSystemowy kodSystemowy wersjaSchemy
Public Class KodFormularza : Inherits CBaseKodFormularza
  Public wersjaSchemy As torlerel.JPK.CJpkElementAttrib = New JPK.CJpkElementAttrib("wersjaSchemy", "1-0")
  Public kodSystemowy As torlerel.JPK.CJpkElementAttrib = New JPK.CJpkElementAttrib("kodSystemowy", "")
  Public Sub New(ByVal lStrKodFormularza As String, ByVal lStrKodSystemowy As String)
    MyBase.New(lStrKodFormularza, "")
    ' These attributes carry the same names and schema version as the fields above. kodSystemowy
    ' takes the caller's value instead of an empty string.
    Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", "1-0"))
    Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", lStrKodSystemowy))
  End Sub
End Class
#End Region
End Namespace
