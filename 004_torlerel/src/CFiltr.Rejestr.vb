''' <summary>
''' Two filter items that restrict a query to one chosen register, either a document register or a
''' VAT register. When the filter is on, UpdateSqlCommand adds a condition comparing the configured
''' field with the held register's Id through a named parameter, and ToText builds a caption from
''' that register's Nazwa. When the filter is off, both add nothing.
''' </summary>
Public Class CFiltrRejestrDokumentow
    Inherits CBaseFiltrItem

    ''' <summary>
    ''' Starts as a new, empty register object, so Rejestr holds an object until the setter is given
    ''' Nothing.
    ''' </summary>
    Private mvarRejestr As New CRejestrDokumentow()

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName + " = @IdRejestru")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdRejestru", mvarRejestr.Id))
        End If
    End Sub

    Public Sub New(lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Property Rejestr As CRejestrDokumentow
        Get
            Return mvarRejestr
        End Get
        Set(ByVal value As CRejestrDokumentow)
            mvarRejestr = value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrTemp As String = ""
        If [Is] Then lStrTemp = "Rejestr dokumentów: " + mvarRejestr.Nazwa
        Return lStrTemp
    End Function

End Class


Public Class CFiltrRejestrVat
    Inherits CBaseFiltrItem

    Private mvarRejestrVat As New CRejestrVat()

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName + " = @IdRejestruVat")
            ' The parameter name differs from the document register filter's, so both filters can
            ' be applied to the same command.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdRejestruVat", mvarRejestrVat.Id))
        End If
    End Sub

    Public Sub New(lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Property RejestrVat As CRejestrVat
        Get
            Return mvarRejestrVat
        End Get
        Set(ByVal value As CRejestrVat)
            mvarRejestrVat = value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrTemp As String = ""
        If [Is] Then lStrTemp = "Rejestr vat: " + mvarRejestrVat.Nazwa
        Return lStrTemp
    End Function

End Class
