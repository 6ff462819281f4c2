''' <summary>
''' Filters the task list by one date range on ZK.Data, with both bounds starting at Now and the
''' range active from construction. UpdateSqlCommand, ToText and the Is getter all depend only on
''' that range's flag, and setting Is writes to the base alone.
''' </summary>
Public Class CFiltrZadaniaKsef
    Inherits CBaseFiltr
    Public Data As CFiltrDataOdDo 

    Public Sub New()
        MyBase.New
        Data = New CFiltrDataOdDo("ZK.Data", Now, Now)
        Data.Is = true
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If Data.Is Then Data.UpdateSqlCommand(lObjSqlCommand)
    End Sub
    Public Overrides Function ToText() As String
        Dim lText As String = ""
        If Data.Is Then lText = lText & Data.ToText() & vbLf & vbCr
        Return lText
    End Function
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lRet As Boolean = False
            If Data.Is Then lRet = True
            Return lRet        
        End Get
        Set(value As Boolean)
            MyBase.Is = value
        End Set
    End Property
End Class
