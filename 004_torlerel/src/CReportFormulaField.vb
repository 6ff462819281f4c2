''' <summary>
''' A named report field whose value is tagged with a FieldType. The kind defaults to Text, and the
''' two-string constructor keeps that default while storing the text as the value. The
''' three-argument constructor sets the kind explicitly. Value is an Object, and nothing here checks
''' that it matches the stated kind.
''' </summary>
Public Class CReportFormulaField

    Enum FieldType
        Text
        [Decimal]
        [Boolean]
        Formula
        Other
    End Enum

    Private mvarName As String = ""

    Private mvarValue As Object

    Private mvarType As FieldType = FieldType.Text

    Sub New()

    End Sub

    Sub New(ByVal lStrName As String, ByVal lStrText As String)

        mvarName = lStrName
        mvarValue = lStrText

    End Sub

    Sub New(ByVal lStrName As String, ByVal lValue As Object, ByVal lType As FieldType)

        mvarName = lStrName
        mvarValue = lValue
        mvarType = lType

    End Sub

    Public Property Type() As FieldType
        Get
            Return mvarType
        End Get
        Set(ByVal Value As FieldType)
            mvarType = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Object)
            mvarValue = Value
        End Set
    End Property

End Class
