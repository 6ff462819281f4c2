' Base for string elements named KodFormularza, taking only a value and a namespace.
Namespace JPK_V7_3
Public MustInherit Class CBaseKodFormularza
  Inherits PVXML.CXmlElementString

  Public Sub New(ByVal lStrValue As String, ByVal lStrNamespace As String)
    MyBase.New("KodFormularza", lStrValue, lStrNamespace)
  End Sub
End Class
End Namespace
