'obiekty wartości listy ListView key/Value

Option Explicit On

''' <summary>
''' Pairs a display name with a value of any type; both can be changed after construction.
''' </summary>
Friend Class CNameValueItem

    ''' <summary>
    ''' Untyped, so callers must cast it back; it is Nothing when constructed with Nothing.
    ''' </summary>
    Private mvarValue As Object
    Private mvarName As String = ""


#Region "CTor"
    Public Sub New(ByVal lStrName As String, ByVal lObjValue As Object)
        MyBase.New()

        mvarName = lStrName
        mvarValue = lObjValue
    End Sub
#End Region

#Region "Properities"
    Friend Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Friend Property Value() As Object
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Object)
            mvarValue = Value
        End Set
    End Property
#End Region

End Class
