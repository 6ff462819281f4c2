' Wraps a date-time element. Unlike TData, the value constructor keeps the full time, so the
' Naglowek creation stamp includes the time of day.
Namespace JPK_V7_3
Public Class TDataCzas
  Inherits PVXML.CXmlElementDateTime

  Public Sub New(lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub

  Public Sub New(lStrElementName As String, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub

  Public Sub New(lStrElementName As String, lDataCzas As DateTime, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
    Value = lDataCzas
  End Sub
End Class
End Namespace
