''' <summary>
''' Holds one SMS recipient and its text. Reading TrescSms returns the stored text followed by
''' Suffix, so writing the read value back adds Suffix a second time.
''' </summary>
Public Class CSmsAny
    Friend NumerTelefonu As String = ""
    Private mvarTrescSms As String = ""
    Friend NazwaKontrahenta As String = ""
    Friend Suffix As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal lStrNumeryTelefonow As String)
        NumerTelefonu = lStrNumeryTelefonow
    End Sub

    Friend Property TrescSms() As String
        Get
            Return mvarTrescSms & Suffix
        End Get
        Set(ByVal Value As String)
            mvarTrescSms = Value
        End Set
    End Property
End Class
