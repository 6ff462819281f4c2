Namespace JPK_V7_3
Public Class TZnakowyJPK
  Inherits PVXML.CXmlElementString

  Public Sub New(lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub

  Public Sub New(lStrElementName As String, lStrValue As String, lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrValue, lStrNameSpace)
  End Sub

  ''' <summary>
  ''' Longer text is cut to 256 characters, not rejected; shorter text is unchanged. The cut comes
  ''' before the base class wraps the text in CDATA, so the wrapper is never cut.
  ''' </summary>
  Public Overrides Function XMLValue() As String
    Dim lStrValue As String = Value
    If Len(lStrValue) <= 256 Then Return MyBase.XMLValue
    Value = Left(lStrValue, 256)
    Try
      Return MyBase.XMLValue
    Finally
      Value = lStrValue
    End Try
  End Function
End Class
End Namespace
