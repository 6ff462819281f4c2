''' <summary>
''' Filter item that matches a field against the Id of a chosen rent document type, captioned "Typ
''' dokumentów" followed by the type's Nazwa.
''' </summary>
Public Class CFiltrTypDokumentuCzynszowego
    Inherits CBaseFiltrItem

    Private mvarTyp As New CTypDokumentuCzynszowego()

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The parameter name comes from the field with dots replaced by underscores, so
            ' tbDok.IdTypu gives @tbDok_IdTypu and filters on different fields get distinct names.
            lObjSqlCommand.WhereItems.Add(FieldName + " = @" + FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), mvarTyp.Id))
        End If
    End Sub

    Public Sub New(lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Property Typ As CTypDokumentuCzynszowego
        Get
            Return mvarTyp
        End Get
        Set(ByVal value As CTypDokumentuCzynszowego)
            mvarTyp = value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrTemp As String = ""
        If [Is] Then lStrTemp = "Typ dokumentów: " + mvarTyp.Nazwa
        Return lStrTemp
    End Function

End Class
