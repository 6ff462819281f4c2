' Builds the Podmiot1 element with rola set to Podatnik, wrapping one OsobaNiefizyczna filled from
' the firm settings.
Namespace JPK_V7_3
Public Class Podmiot1
  Inherits PVXML.CBaseXmlElement
  Public Sub New()
    MyBase.New("Podmiot1", "tns")
    Attribs.Add(New PVXML.CXmlElementAttrib("rola", "Podatnik"))
    Elements.Add(New OsobaNiefizyczna)
  End Sub
End Class
End Namespace
