''' <summary>
''' Plain data holder for one NrKonta and Nazwa with their KwotaWn and KwotaMa totals, set together
''' by the four-argument constructor.
''' </summary>
Public Class CSumaZapisow
    Public NrKonta As String = ""
    Public Nazwa As String = ""
    Public KwotaWn As Decimal = 0
    Public KwotaMa As Decimal = 0

    Friend Sub New()
    End Sub

    Friend Sub New(lStrNrKonta As String, lStrNazwa As String, lDecKwotaWn As Decimal, lDecKwotaMa As Decimal)
        Me.New()
        Me.NrKonta = lStrNrKonta
        Me.Nazwa = lStrNazwa
        Me.KwotaWn = lDecKwotaWn
        Me.KwotaMa = lDecKwotaMa
    End Sub

End Class
