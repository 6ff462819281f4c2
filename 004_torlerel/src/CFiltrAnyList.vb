''' <summary>
''' Holds a caption (Opis), an SQL string and the CListItem currently chosen from a list. It only
''' stores these values and builds no SQL of its own; unlike the other filters here, it does not
''' inherit CBaseFiltr.
''' </summary>
Public Class CFiltrAnyList

    Private mvarOpis As String = "Wybierz"
    Private mvarSqlString As String = ""
    ''' <summary>
    ''' Stays Nothing until a selection is assigned through SelectedListItem.
    ''' </summary>
    Private mvarSelectedListItem As CListItem = Nothing

    Public Sub New(ByVal lStrOpis As String, ByVal lStrSqlString As String)
        mvarOpis = lStrOpis
        mvarSqlString = lStrSqlString
    End Sub
    Friend Property Opis() As String
        Get
            Return mvarOpis
        End Get
        Set(ByVal Value As String)
            mvarOpis = Value
        End Set
    End Property

    Friend Property SqlString() As String
        Get
            Return mvarSqlString
        End Get
        Set(ByVal Value As String)
            mvarSqlString = Value
        End Set
    End Property

    Friend Property SelectedListItem() As CListItem
        Get
            Return mvarSelectedListItem
        End Get
        Set(ByVal Value As CListItem)
            mvarSelectedListItem = Value
        End Set
    End Property

End Class
