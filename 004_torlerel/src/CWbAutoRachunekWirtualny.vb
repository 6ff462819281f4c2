''' <summary>
''' Virtual account number paired with the number of its main account.
''' </summary>
Public Class CWbAutoRachunekWirtualny
    Inherits CObject

    Public NrRachunku As String = ""
    Friend NrRachunkuGlownego As String = ""

End Class
