''' <summary>
''' Event arguments a form raises to report an action such as OK, save or an added item, optionally
''' carrying the affected item.
''' </summary>
Public Class CFormEvent
    Inherits System.EventArgs

    Public Enum FORM_EVENT
        FORM_EVENT_OK = 1
        FORM_EVENT_CANCEL = 2
        FORM_EVENT_SAVE = 3
        FORM_EVENT_CLOSE = 4
        FORM_EVENT_END_FILL_LISTV = 5
        FORM_EVENT_ADD_ITEM = 6
        FORM_EVENT_UPD_ITEM = 7
    End Enum

    Public Sub New(ByVal lEvent As FORM_EVENT)
        mvarEvent = lEvent
    End Sub

    Public Sub New(ByVal lEvent As FORM_EVENT, ByVal lObjItem As Object)
        mvarEvent = lEvent
        mvarItem = lObjItem
    End Sub

    Private mvarEvent As FORM_EVENT
    Public ReadOnly Property [Event]() As FORM_EVENT
        Get
            Return mvarEvent
        End Get
    End Property

    Private mvarItem As Object
    Public ReadOnly Property Item() As Object
        Get
            Return mvarItem
        End Get
    End Property

    Private mvarCancel As Boolean = False
    ''' <summary>
    ''' This is the only writable member, so it is how a handler passes an answer back to the code
    ''' that raised the event.
    ''' </summary>
    Public Property Cancel() As Boolean
        Get
            Return mvarCancel
        End Get
        Set(ByVal Value As Boolean)
            mvarCancel = Value

        End Set
    End Property
End Class
