' Defines leaf element types that each store one typed value and, where needed, override XMLValue
' to write it in a fixed text form. Text goes into CDATA when it contains special characters, a
' bool becomes true or false, a date becomes yyyy-MM-dd with an empty element for
' DateTime.MinValue, and a decimal gets exactly two places and a dot. Each typed Value property
' shadows the untyped base Value, and both read the same stored field. CXmlElementsCollection is a
' grouping node whose own tags are left out when output is built as a string.
Namespace PVXML
Public Class CXmlElementString
    Inherits CBaseXmlElement
    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = ""
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = ""
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = lStrValue
    End Sub

    Public Property Value() As String
        Get
            Return CStr(mvarValue)
        End Get
        Set(ByVal Value As String)
            mvarValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Any of &amp; &lt; &gt; ' " switches the value into CDATA instead of escaping it, and a value
    ''' without these characters is written unchanged. CStr turns Nothing into "", so these checks
    ''' find nothing for an empty value.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        Dim mybflgCDATA As Boolean = False
        If InStr(CStr(mvarValue), "&") > 0 Then mybflgCDATA = True
        If InStr(CStr(mvarValue), "<") > 0 Then mybflgCDATA = True
        If InStr(CStr(mvarValue), ">") > 0 Then mybflgCDATA = True
        If InStr(CStr(mvarValue), "'") > 0 Then mybflgCDATA = True
        If InStr(CStr(mvarValue), """") > 0 Then mybflgCDATA = True

        If mybflgCDATA Then
            ' A "]]>" inside the value is split across two CDATA sections: "a]]>b" becomes
            ' <![CDATA[a]]]]><![CDATA[>b]]>. The > in "]]>" always triggers CDATA, so this split
            ' is always reached when needed.
            Return "<![CDATA[" & mvarValue.ToString.Replace("]]>", "]]]]><![CDATA[>") & "]]>"
        Else
            Return mvarValue.ToString
        End If
    End Function

End Class

''' <summary>
''' Grouping node. When output is built as a string, its XMLString returns only the children
''' followed by CrLf, so the parent's output contains the children without a wrapper tag.
''' </summary>
Public Class CXmlElementsCollection
    Inherits CBaseXmlElement

    Public Sub New(ByVal lStrElementName As String)
        MyBase.new(lStrElementName)
    End Sub

    Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = 0
    End Sub

    Public Overrides Function XMLString() As String
        Return XMLValue() & vbCrLf
    End Function

    ''' <summary>
    ''' The stored value is ignored, and a collection with no children writes nothing.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        Dim mylStrXMLValue As String
        Dim objXmlElement As CBaseXmlElement
        If Elements.Count > 0 Then
            mylStrXMLValue = ""
            For Each objXmlElement In Elements
                mylStrXMLValue = mylStrXMLValue & objXmlElement.XMLString()
            Next
            Return mylStrXMLValue
        Else
            Return ""
        End If
    End Function

End Class

''' <summary>
''' No XMLValue override: the base class writes the integer as it is, so 12 becomes "12".
''' </summary>
Public Class CXmlElementInt32
    Inherits CBaseXmlElement

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = 0
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = 0
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lIntValue As Integer, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = lIntValue
    End Sub

    Public Property Value() As Integer
        Get
            Return CInt(mvarValue)
        End Get
        Set(ByVal Value As Integer)
            mvarValue = Value
        End Set
    End Property
End Class

''' <summary>
''' Same storage and output as CXmlElementInt32.
''' </summary>
Public Class CXmlElementInt
    Inherits CBaseXmlElement

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = 0
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = 0
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lIntValue As Integer, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = lIntValue
    End Sub

    Public Property Value() As Integer
        Get
            Return CInt(mvarValue)
        End Get
        Set(ByVal Value As Integer)
            mvarValue = Value
        End Set
    End Property
End Class

Public Class CXmlElementBool
    Inherits CBaseXmlElement

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = False
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = False
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lBValue As Boolean, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = lBValue
    End Sub

    Public Property Value() As Boolean
        Get
            Return CBool(mvarValue)
        End Get
        Set(ByVal Value As Boolean)
            mvarValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The lowercase form is fixed here, so the output does not follow the language of the .NET
    ''' Boolean ToString.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        If Value Then
            Return "true"
        Else
            Return "false"
        End If
    End Function
End Class

Public Class CXmlElementDateTime
    Inherits CBaseXmlElement
    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = System.DateTime.MinValue
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = System.DateTime.MinValue
    End Sub

    ''' <summary>
    ''' The getter converts the stored Object with CDate, so the value goes in and out unchanged.
    ''' </summary>
    Public Property Value() As Date
        Get
            Return CDate(mvarValue)
        End Get
        Set(ByVal Value As Date)
            mvarValue = Value
        End Set
    End Property

    Public Overrides Function XMLValue() As String
        ' Writes a 24-hour time to the second, with no fraction or zone. Unlike CXmlElementDate,
        ' MinValue is not treated as empty and is written as a full timestamp.
        Return Format(Value, "yyyy-MM-dd") & "T" & Format(Value, "HH:mm:ss")
    End Function
End Class

Public Class CXmlElementDate
    Inherits CBaseXmlElement
    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = System.DateTime.MinValue
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        Value = System.DateTime.MinValue
    End Sub


    ''' <summary>
    ''' Both the getter and the setter drop the time part, so a stored value is always midnight.
    ''' </summary>
    Public Property Value() As Date
        Get
            Return CDate(mvarValue).Date
        End Get
        Set(ByVal Value As Date)
            mvarValue = Value.Date
        End Set
    End Property

    Public Overrides Function XMLValue() As String
        ' DateTime.MinValue marks an unset date and gives an empty element.
        If Value = System.DateTime.MinValue Then
            Return ""
        Else
            Return Format(Value, "yyyy-MM-dd")
        End If
    End Function
End Class

Public Class CXmlElementDecimal
    Inherits CBaseXmlElement

    Sub New(ByVal lStrElementName As String)
        MyBase.New(lStrElementName)
        Value = 0.0
    End Sub

    Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
        MyBase.New(lStrElementName, lStrNameSpace)
        ' 0.0 is a Double, which the typed setter converts to Decimal zero.
        Value = 0.0
    End Sub

    Public Property Value() As Decimal
        Get
            Return CType(mvarValue, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            mvarValue = Value
        End Set
    End Property

    Public Overrides Function XMLValue() As String
        ' The value is rounded to two places with no grouping, and any comma is turned into a dot,
        ' so a comma-decimal culture still gives "1234.50" for 1234.5, and 10 gives "10.00".
        Return Format(Value, "0.00").Replace(",", ".")
    End Function
End Class
End Namespace
