Public Class CFiltrCechaZapisu
    Inherits CBaseFiltrItem

    ''' <summary>
    ''' Starts as a new CCechaZapisu, so Id and Nazwa are read from an object even before a real
    ''' choice is assigned.
    ''' </summary>
    Private mvarCechaZapisu As New CCechaZapisu()

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            lObjSqlCommand.WhereItems.Add(Me.FieldName & " = @IdCechyZapisu")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdCechyZapisu", mvarCechaZapisu.Id))
        End If
    End Sub

    Public Property CechaZapisu() As CCechaZapisu
        Get
            Return Me.mvarCechaZapisu
        End Get
        Set(ByVal Value As CCechaZapisu)
            mvarCechaZapisu = Value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim strRet As String = ""
        If Me.Is Then
            strRet = "Cecha zapisu: " & mvarCechaZapisu.Nazwa
        End If
        Return strRet
    End Function

End Class
