''' <summary>
''' Carries a date, defaulting to ObjApp.DataSystemowa at creation, and a zero amount.
''' </summary>
Public Class CRozrachunkiNotyAutoParams
    Friend Data As DateTime = ObjApp.DataSystemowa
    Friend Kwota As Decimal = 0

End Class
