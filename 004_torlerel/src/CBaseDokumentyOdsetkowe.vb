''' <summary>
''' Collection of the interest documents that belong to one settlement position. It loads them by
''' IdPozycjiRozrachunku and orders them by document date, then sequence number.
''' </summary>
Public MustInherit Class CBaseDokumentyOdsetkowe
    Inherits CBaseDbCollection
    Friend Sub New(lObjParent As CBasePozycjaRozrachunku)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return ("IdPozycjiRozrachunku")
        End Get
    End Property
    Protected Overrides Function OrderBy() As String
        Return ("ORDER BY DataDokumentu, NrKolejny")
    End Function
End Class
