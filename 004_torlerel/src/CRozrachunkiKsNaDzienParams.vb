''' <summary>
''' Declares only private fields, which default to no accounts, today's date with no time, and an
''' empty title.
''' </summary>
Public NotInheritable Class CRozrachunkiKsNaDzienParams
    Private KontoOd As CKonto = Nothing
    Private KontoDo As CKonto = Nothing
    Private Data As Date = Now.Date
    Private Tytul As String = ""
    Private lObjTekst As CTekst = Nothing

End Class
