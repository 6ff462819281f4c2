''' <summary>
''' Holds a Kontekst, a date range and an EZakres mode (default OdOstatniego), plus
''' AllowChangeZakres and DataOstatniego; every date field defaults to construction time.
''' </summary>
Public Class CKsefReadParams
    Enum EZakres
        OdOstatniego = 1
        Wskazany
    End Enum
    Public Kontekst As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca
    Public DataOd As Date = Now
    Public DataDo As Date = Now
    Public Zakres As EZakres = EZakres.OdOstatniego

    Public AllowChangeZakres As Boolean = True
    Public DataOstatniego As Date = Now
End Class
