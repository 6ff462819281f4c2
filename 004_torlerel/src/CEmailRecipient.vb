''' <summary>
''' Plain holder for one mail recipient: an address, a display name and an optional CLokal link.
''' </summary>
Public Class CEmailRecipient
    Public AdresEmail As String = ""
    Public Nazwa As String = ""
    Public Lokal As CLokal
End Class
