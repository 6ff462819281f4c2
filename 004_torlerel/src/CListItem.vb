'Obiektu ListViewItem

Option Explicit On



''' <summary>
''' Entry object placed in combo boxes by FillCbo: Id and Index identify the source item, and
''' ToString returns Text, so the control displays it.
''' </summary>
Public Class CListItem

    ''' <summary>
    ''' -1 marks an Id or Index that the chosen constructor did not set.
    ''' </summary>
    Private mvarId As Integer = -1
    Private mvarIndex As Integer = -1
    Private mvarText As String = ""
    Private mvarTag As CTag = Nothing


#Region "CTor"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lIntId As Integer)
        Me.New()

        mvarId = lIntId
    End Sub

    Public Sub New(ByVal lIntId As Integer, ByVal lStrItem As String)
        Me.New()

        mvarId = lIntId
        mvarText = lStrItem
    End Sub

    ''' <summary>
    ''' Used by FillCbo with the source item's Id, Index and display text.
    ''' </summary>
    Public Sub New(ByVal lIntId As Integer, ByVal lIntIndex As Integer, ByVal lStrItem As String)
        Me.New()

        mvarId = lIntId
        mvarIndex = lIntIndex
        mvarText = lStrItem
    End Sub
#End Region

#Region "Properities"
    Public Property Id() As Integer
        Get
            Return mvarId
        End Get
        Set(ByVal Value As Integer)
            mvarId = Value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return mvarIndex
        End Get
        Set(ByVal Value As Integer)
            mvarIndex = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mvarText
        End Get
        Set(ByVal Value As String)
            mvarText = Value
        End Set
    End Property

    ''' <summary>
    ''' List controls display this text; an item built without text shows an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mvarText
    End Function

    ''' <summary>
    ''' Optional extra data, Nothing unless assigned; Friend, so only this assembly can set it.
    ''' </summary>
    Friend Property Tag() As CTag
        Get
            Return mvarTag
        End Get
        Set(ByVal Value As CTag)
            mvarTag = Value
        End Set
    End Property
#End Region

End Class
