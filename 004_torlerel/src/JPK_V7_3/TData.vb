' Wraps a date element. The constructors differ in whether a namespace and a value are given, and
' a given value keeps only its date, so 14:30 is dropped.
Namespace JPK_V7_3
Public Class TData
  Inherits PVXML.CXmlElementDate

  Public Sub New(lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub

  Public Sub New(lStrElementName As String, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub

  Public Sub New(lStrElementName As String, lData As DateTime, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
    Value = lData.Date
  End Sub
End Class
End Namespace
