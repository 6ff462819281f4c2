' Builds a KodFormularza element with the value JPK_VAT in tns, adding kodSystemowy and
' wersjaSchemy attributes taken from the constructor arguments.
Namespace JPK_V7_3
Public Class KodFormularza
  Inherits CBaseKodFormularza
  Public Sub New(lStrKodSystemowy As String, lStrWersjaSchemy As String)
    MyBase.New("JPK_VAT", "tns")
    Attribs.Add(New PVXML.CXmlElementAttrib("kodSystemowy", lStrKodSystemowy))
    Attribs.Add(New PVXML.CXmlElementAttrib("wersjaSchemy", lStrWersjaSchemy))
  End Sub
End Class
End Namespace
