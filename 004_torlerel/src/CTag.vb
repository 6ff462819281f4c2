'Właściwości obiekty Tag w DataControls

Option Explicit On

''' <summary>
''' Carries an integer Id plus an optional string key and an optional object, attached to items such
''' as CListItem.Tag.
''' </summary>
Public Class CTag
    ''' <summary>
    ''' Every constructor requires the Id; Key defaults to an empty string and Item to Nothing when
    ''' the constructor omits them.
    ''' </summary>
    Private mvarId As Integer = 0
    Private mvarItem As Object
    Private mvarKey As String = ""

#Region "Ctor"
    Public Sub New(ByVal lIntId As Integer)
        MyBase.New()

        mvarId = lIntId
    End Sub

    Public Sub New(ByVal lIntId As Integer, ByVal lObjItem As Object)
        MyBase.New()

        mvarId = lIntId
        mvarItem = lObjItem
    End Sub

    Public Sub New(ByVal lIntId As Integer, ByVal lStrKey As String)
        MyBase.New()

        mvarId = lIntId
        mvarKey = lStrKey
    End Sub

    ''' <summary>
    ''' Sets all three values; the shorter constructors leave the missing ones at their defaults.
    ''' </summary>
    Public Sub New(ByVal lIntId As Integer, ByVal lStrKey As String, ByVal lObjItem As Object)
        MyBase.New()

        mvarId = lIntId
        mvarKey = lStrKey
        mvarItem = lObjItem
    End Sub
#End Region

#Region "Properties"
    Public Property Id() As Integer
        Get
            Return mvarId
        End Get
        Set(ByVal Value As Integer)
            mvarId = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mvarKey
        End Get
        Set(ByVal Value As String)
            mvarKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Untyped, so the reader must cast it back to the stored type.
    ''' </summary>
    Public Property Item() As Object
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As Object)
            mvarItem = Value
        End Set
    End Property
#End Region

End Class
