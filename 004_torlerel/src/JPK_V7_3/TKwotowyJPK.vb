' Wraps a decimal element and is used for the PodatekNalezny and PodatekNaliczony amounts in the
' control elements.
Namespace JPK_V7_3
Public Class TKwotowyJPK
  Inherits PVXML.CXmlElementDecimal
  Public Sub New(lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub

  Public Sub New(lStrElementName As String, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub
End Class
End Namespace
