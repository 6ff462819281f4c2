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
  ''' Longer text is cut to 256 characters, not rejected; shorter text is unchanged.
  ''' </summary>
  Public Overrides Function XMLValue() As String
    Return Left(MyBase.XMLValue, 256)
  End Function
End Class
End Namespace
