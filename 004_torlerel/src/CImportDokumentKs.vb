''' <summary>
''' Carries the header of one imported accounting document, plus its Pozycje collection of
''' CImportPozycjaDokumentuKs filled by the caller, between the grouping of file rows and the
''' creation of the real document.
''' </summary>
Public Class CImportDokumentKs

    Private mvarOkres As New COkres
    Private mvarRejestrDokumentow As New CRejestrDokumentow
    ''' <summary>
    ''' Nothing for a Date is midnight on 1 January of year 1, so an unset date reads as that value
    ''' rather than as empty.
    ''' </summary>
    Private mvarDataDokumentu As Date = Nothing
    Private mvarDataZdarzenia As Date = Nothing
    Private mvarTerminPlatnosci As Date = Nothing
    Private mvarNrDokumentu As String = ""
    Private mvarTresc As String = ""
    Private mvarPozycje As New Collection

    Friend Property Okres As COkres
        Get
            Return mvarOkres
        End Get
        Set(value As COkres)
            mvarOkres = value
        End Set
    End Property

    Friend Property RejestrDokumentow As CRejestrDokumentow
        Get
            Return mvarRejestrDokumentow
        End Get
        Set(value As CRejestrDokumentow)
            mvarRejestrDokumentow = value
        End Set
    End Property


    ''' <summary>
    ''' DataDokumentu drops the time when set, while DataZdarzenia and TerminPlatnosci store the
    ''' full value and drop the time when read; either way callers see only dates.
    ''' </summary>
    Friend Property DataDokumentu As Date
        Get
            Return mvarDataDokumentu
        End Get
        Set(value As Date)
            mvarDataDokumentu = value.Date
        End Set
    End Property

    Friend Property DataZdarzenia As Date
        Get
            Return mvarDataZdarzenia.Date
        End Get
        Set(value As Date)
            mvarDataZdarzenia = value
        End Set
    End Property

    Friend Property TerminPlatnosci As Date
        Get
            Return mvarTerminPlatnosci.Date
        End Get
        Set(value As Date)
            mvarTerminPlatnosci = value
        End Set
    End Property

    Friend Property NrDokumentu As String
        Get
            Return mvarNrDokumentu
        End Get
        Set(value As String)
            mvarNrDokumentu = value
        End Set
    End Property

    Friend Property Tresc As String
        Get
            Return mvarTresc
        End Get
        Set(value As String)
            mvarTresc = value
        End Set
    End Property

    Friend ReadOnly Property Pozycje As Collection
        Get
            Return mvarPozycje
        End Get
    End Property

    Friend Sub New()
        MyBase.New()
    End Sub


End Class
