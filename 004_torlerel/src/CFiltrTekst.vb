''' <summary>
''' Filters by one text entry, matched on the Id of Tekst.
''' </summary>
Public Class CFiltrTekst
    Inherits CBaseFiltrItem

    Private mvarTekst As New CTekst()

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' Fixed parameter name, so only one such filter can be applied per command.
            lObjSqlCommand.WhereItems.Add(FieldName + " = @IdTekstu")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdTekstu", mvarTekst.Id))
        End If
    End Sub


    Public Sub New(lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Property Tekst As CTekst
        Get
            Return mvarTekst
        End Get
        Set(ByVal value As CTekst)
            mvarTekst = value
        End Set
    End Property

    ''' <summary>
    ''' Only the name is returned, with no label before it.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lStrTemp As String = ""
        If [Is] Then lStrTemp = mvarTekst.Nazwa
        Return lStrTemp
    End Function

End Class
