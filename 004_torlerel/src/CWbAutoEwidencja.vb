''' <summary>
''' Holds an ewidencja's symbol, name and street together with its document register. Validate in
''' CWbAutoPozycjaWyciagu treats an empty SymbolEwidencji as unassigned.
''' </summary>
Public Class CWbAutoEwidencja
    Inherits CObject

    Friend SymbolEwidencji As String = ""
    Friend Nazwa As String = ""
    Friend Ulica As String = ""

    Private mvarRejestrDokumentow As New CWbAutoRejestrDokumentow

    Friend Property RejestrDokumentow() As CWbAutoRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(value As CWbAutoRejestrDokumentow)
            mvarRejestrDokumentow = value
        End Set
    End Property
End Class
