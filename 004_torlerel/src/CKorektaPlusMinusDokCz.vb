''' <summary>
''' Holds a settlement period and a correction sub-range within it, plus a sign, and turns them into
''' a signed fraction of the period's days. The correction dates start equal to the period dates, so
''' until they are narrowed the factor is -1 for Minus or 1 for Plus.
''' </summary>
Public Class CKorektaPlusMinusDokCz

    Public Enum EZnak
        Plus = 0
        Minus = 1
    End Enum

    Public Enum EKorekta
        Auto = 0
        Cena = 1
        Ilosc = 2
    End Enum

    Public DataKorektyOd As Date
    Public DataKorektyDo As Date
    Public DataOkresuOd As Date
    Public DataOkresuDo As Date
    Public Znak As CKorektaPlusMinusDokCz.EZnak = CKorektaPlusMinusDokCz.EZnak.Minus
    Public Korekta As CKorektaPlusMinusDokCz.EKorekta = CKorektaPlusMinusDokCz.EKorekta.Auto

    Public Sub New(ByVal lDataOkresuOd As Date, ByVal lDataOkresuDo As Date, Optional ByVal lZnak As CKorektaPlusMinusDokCz.EZnak = CKorektaPlusMinusDokCz.EZnak.Minus)
        MyBase.New()
        DataOkresuOd = lDataOkresuOd
        DataOkresuDo = lDataOkresuDo
        DataKorektyOd = lDataOkresuOd
        DataKorektyDo = lDataOkresuDo
        Me.Znak = lZnak
    End Sub

    ''' <summary>
    ''' Counts days inclusively. For example, the 11th to the 20th of a month gives 9 + 1 = 10.
    ''' </summary>
    Public Function IloscDniKorekty() As Int32
        Return DateDiff(DateInterval.Day, DataKorektyOd, DataKorektyDo) + 1
    End Function

    Public Function IloscDniOkresu() As Int32
        Return DateDiff(DateInterval.Day, DataOkresuOd, DataOkresuDo) + 1
    End Function

    ''' <summary>
    ''' For a 31-day period with a 10-day correction, Minus gives 10 / 31 * -1 ≈ -0.3226.
    ''' </summary>
    Public Function WskaznikKorekty() As Decimal
        Select Case Znak
            Case EZnak.Minus
                WskaznikKorekty = IloscDniKorekty() / IloscDniOkresu() * -1
            Case EZnak.Plus
                WskaznikKorekty = IloscDniKorekty() / IloscDniOkresu()
            Case Else
        End Select
    End Function

End Class
