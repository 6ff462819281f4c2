' Stores one XML attribute as a name and a value. XMLString renders it as a space, then
' name="value", ready to append inside a start tag. Index records the attribute's position in its
' CXmlElementAttribs.
Namespace PVXML
Public MustInherit Class CBaseXmlElementAttrib
    Private mvarAttribName As String = ""
    Protected mvarValue As Object = Nothing
    Protected mvarIndex As Integer = -1

    Public Sub New(ByVal lStrAttribName As String)
        MyBase.New()
        mvarAttribName = lStrAttribName
    End Sub

    Public Sub New(ByVal lStrAttribName As String, ByVal lStrValue As String)
        MyClass.New(lStrAttribName)
        mvarValue = lStrValue
    End Sub

    Public Overridable Function XMLString() As String
        ' The value is written without escaping, and it must be set before this is called, because
        ' ToString is called on it.
        Return " " & mvarAttribName & "=" & """" + mvarValue.ToString & """"
    End Function

    Public Property Value() As String
        Get
            Return CType(mvarValue, String)
        End Get
        Set(ByVal Value As String)
            Me.mvarValue = Value
        End Set
    End Property

    Public ReadOnly Property Name() As String
        Get
            Name = mvarAttribName
        End Get
    End Property

    Public Property Index() As Integer
        Get
            Index = mvarIndex
        End Get
        Set(ByVal Value As Integer)
            mvarIndex = Value
        End Set
    End Property
End Class
End Namespace
