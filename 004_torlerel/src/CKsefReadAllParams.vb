''' <summary>
''' Holds a Kontekst, defaulting to Nabywca, and a DataOd–DataDo range whose ends both default to
''' the instant of construction.
''' </summary>
Public Class CKsefReadAllParams
    Public Kontekst As CDokumentKsef.EKontekst = CDokumentKsef.EKontekst.Nabywca
    Public DataOd As Date = Now
    Public DataDo As Date = Now

End Class
