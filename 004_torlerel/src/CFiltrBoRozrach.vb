''' <summary>
''' When enabled, restricts rows to a RokMiesiac equal to the period's year followed by "00", and
''' describes the filter by the period's Nazwa. It starts enabled. The Konto passed in is only
''' stored and exposed, never used in the query or the text.
''' </summary>
Public Class CFiltrBoRozrach
    Inherits CBaseFiltr

    Private mvarOkres As COkres
    Private mvarKonto As New CKonto()
    Public Sub New(ByVal lObjItem As COkres, ByVal lObjKonto As CKonto)
        mvarOkres = lObjItem
        Me.Is = True
        mvarKonto = lObjKonto
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            lObjSqlCommand.WhereItems.Add("RokMiesiac = @RokMiesiac")
            ' For Rok 5 the text is "000500", bound as 500; the month of mvarOkres plays no part.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiac", CInt(Format(mvarOkres.Rok, "0000") & "00")))
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim strRet As String = ""
        If Me.Is Then
            strRet = strRet & "Okres ksiegowy: " & mvarOkres.Nazwa
        End If
        Return strRet
    End Function


    Public Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Friend Property Konto() As CKonto
        Get
            Return mvarKonto
        End Get
        Set(ByVal Value As CKonto)
            mvarKonto = Value
        End Set
    End Property
End Class
