''' <summary>
''' A named parameter value for a report table query. Value is an Object, and both parts are set in
''' the constructor and can be changed later.
''' </summary>
Public Class CReportTableParameter

    Private mvarName As String = ""

    Private mvarValue As Object

    Sub New(ByVal lStrName As String, ByVal lObjValue As Object)

        mvarName = lStrName

        mvarValue = lObjValue

    End Sub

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
