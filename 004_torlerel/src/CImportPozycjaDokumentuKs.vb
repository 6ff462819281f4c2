''' <summary>
''' Holds one imported document position: its description and a Zapisy collection of
''' CImportZapisDokumentuKs entries filled by the caller.
''' </summary>
Public Class CImportPozycjaDokumentuKs

    Private mvarOpis As String
    Private mvarZapisy As New Collection

    Friend Property Opis As String
        Get
            Return mvarOpis
        End Get
        Set(value As String)
            mvarOpis = value
        End Set
    End Property

    Friend ReadOnly Property Zapisy As Collection
        Get
            Return mvarZapisy
        End Get
    End Property

End Class
