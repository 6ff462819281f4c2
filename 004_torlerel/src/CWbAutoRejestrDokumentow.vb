''' <summary>
''' Document register with an Id and a name, linked to an ewidencja; Validate treats Id 0 as no
''' register.
''' </summary>
Public Class CWbAutoRejestrDokumentow
    Inherits CObject

    ''' <summary>
    ''' Friend field behind Ewidencja; it starts as Nothing, and because it is Friend it can also be
    ''' set directly.
    ''' </summary>
    Friend mvarEwidencja As CWbAutoEwidencja
    Friend Id As Integer = 0
    Friend Nazwa As String = ""

    Friend Property Ewidencja() As CWbAutoEwidencja
        Get
            Ewidencja = mvarEwidencja
        End Get
        Set(value As CWbAutoEwidencja)
            mvarEwidencja = value
        End Set
    End Property

End Class
