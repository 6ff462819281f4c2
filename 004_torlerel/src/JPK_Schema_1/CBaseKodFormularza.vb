' Abstract base that fixes the element name to KodFormularza, leaving value and namespace to
' subclasses.
Namespace JPK_Schema_1
  Public MustInherit Class CBaseKodFormularza : Inherits PVXML.CXmlElementString
    Public Sub New(ByVal lStrValue As String, ByVal lStrNamespace As String)
      MyBase.New("KodFormularza", lStrValue, lStrNamespace)
    End Sub
  End Class
End Namespace
