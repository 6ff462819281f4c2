' Defines typed XML element classes for JPK_Schema_1 by subclassing PVXML element types: a
' date-time, a date-only, text capped at 256 characters, two decimal kinds and a 32-bit integer.
' Most classes only forward constructors to their base. The text and quantity classes override
' XMLValue to shape the serialized form, while the stored Value stays as set.
Option Strict On
Option Explicit On 

Namespace JPK_Schema_1
#Region "Daty i czasy"
Public Class TDataCzas : Inherits PVXML.CXmlElementDateTime
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lDataCzas As Date, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
    ' The base overload used here takes no value, so the date is assigned after construction.
    Value = lDataCzas
  End Sub
End Class

Public Class TData : Inherits PVXML.CXmlElementDate
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lData As Date, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
    ' The Date property drops the time of day, so a value at 14:30 is stored as midnight of the
    ' same day.
    Value = lData.Date
  End Sub
End Class
#End Region

#Region "Tekstowe"
Public Class TZnakowyJPK : Inherits PVXML.CXmlElementString
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrValue, lStrNameSpace)
  End Sub
  Public Overrides Function XMLValue() As String
    ' The value is cut to its first 256 characters before the base class wraps it in CDATA, so
    ' the wrapper is never cut; shorter text passes unchanged.
    Dim lStrValue As String = Value
    If Len(lStrValue) <= 256 Then Return MyBase.XMLValue
    Value = Left(lStrValue, 256)
    Try
      Return MyBase.XMLValue
    Finally
      ' Finally restores the full text even if the base call throws, so only the output is cut and
      ' later reads of Value still see the original string.
      Value = lStrValue
    End Try
  End Function
End Class
#End Region

#Region "Liczbowe"
''' <summary>
''' Uses the base decimal serialization unchanged, unlike TIlosciJPK below.
''' </summary>
Public Class TKwotowyJPK : Inherits PVXML.CXmlElementDecimal
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub
End Class

Public Class TIlosciJPK : Inherits PVXML.CXmlElementDecimal
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub

  Public Overrides Function XMLValue() As String
    ' The "0.0000" format always gives four decimals using the current culture's separator, and
    ' Replace turns a comma into a dot. For example, 2.5 under a comma-decimal culture becomes
    ' "2,5000" and then "2.5000".
    Return Format(Value, "0.0000").Replace(",", ".")
  End Function
End Class

Public Class TNaturalnyJPK : Inherits PVXML.CXmlElementInt32
  Public Sub New(ByVal lStrElementName As String)
    MyBase.New(lStrElementName)
  End Sub
  Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
    MyBase.New(lStrElementName, lStrNameSpace)
  End Sub
End Class
#End Region
End Namespace
