''' <summary>
''' Holds a Pwd and two candidate dates. Data returns DataKontynuacja or DataWskazana according to
''' RodzajDaty, which defaults to Kontynuacja. The date constructor sets both fields to the same
''' value, so Data returns that value for either choice until one of the fields changes.
''' </summary>
Public Class CGlosyAllParams
    'Typy
    Public Enum ERodzajDaty
        Kontynuacja = 1
        Wskazana = 2
    End Enum
    'Właściwości 
    Public RodzajDaty As ERodzajDaty = ERodzajDaty.Kontynuacja
    Public DataWskazana As DateTime
    Public DataKontynuacja As DateTime
    Public Pwd As String = ""
    Public ReadOnly Property Data() As DateTime
        Get
            Select Case RodzajDaty
                Case CGlosyAllParams.ERodzajDaty.Kontynuacja
                    Return DataKontynuacja
                Case CGlosyAllParams.ERodzajDaty.Wskazana
                    Return DataWskazana
            End Select
        End Get
    End Property
    'Konstruktory
    Public Sub New()
    End Sub
    Public Sub New(ByVal LData As DateTime)
        DataWskazana = LData
        DataKontynuacja = LData
    End Sub
End Class
