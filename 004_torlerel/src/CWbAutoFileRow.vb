''' <summary>
''' One parsed row of an imported file: its type, date, amount, account numbers and texts, with the
''' raw row kept in OrygFileRow. NrWiersza is what the validation messages quote.
''' </summary>
Public Class CWbAutoFileRow
    Inherits CObject

    Friend NrWiersza As Integer = 0
    Friend Typ As eWbAutoFileRowTyp = eWbAutoFileRowTyp.Wplata
    Friend Data As Date
    Friend Kwota As Decimal = 0
    Friend NrRachunkuGlownego As String = ""
    Friend NrRachunkuZrodlowego As String = ""
    Friend NrRachunkuDocelowego As String = ""
    Friend Opis As String = ""
    Friend NazwaKontrahenta As String = ""

    Friend OrygFileRow As New CWbAutoOrygFileRow

    ''' <summary>
    ''' Starts as Nothing until a message is attached.
    ''' </summary>
    Friend InfoItem As CInfoListItem

    Public Enum eWbAutoFileRowTyp
        Wplata = 0
        Wyplata = 1
    End Enum

End Class
