''' <summary>
''' Plain pair of an account number and a name; an empty NrKonta is what Validate reports as a
''' missing account.
''' </summary>
Public Class CWbAutoKontoKsiegowe

    Friend NrKonta As String = ""
    Friend Nazwa As String = ""

    Friend Sub New()
    End Sub
    Friend Sub New(ByVal lStrNrKonta As String, ByVal lStrNazwa As String)
        NrKonta = lStrNrKonta
        Nazwa = lStrNazwa
    End Sub
End Class
