' Wraps an Int32 element and is used for the row counts in SprzedazCtrl and ZakupCtrl; no value is
' set here.
Namespace JPK_V7_3
Public Class TNaturalnyJPK
  Inherits PVXML.CXmlElementInt32
  Public Sub New(lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub

  Public Sub New(lStrElementName As String, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub


End Class
End Namespace
