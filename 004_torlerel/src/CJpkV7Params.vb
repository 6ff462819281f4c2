''' <summary>
''' Holds JPK V7 run parameters, with defaults fixed when the object is created: an original
''' submission, the current time, year and month, the configured tax office code, and both flags set
''' to No.
''' </summary>
Public Class CJpkV7Params
    Public Enum eCelZlozenia
        Zlozenie = 1
        Korekta = 2
    End Enum

    Public CelZlozenia As eCelZlozenia = eCelZlozenia.Zlozenie
    Public DataWytworzenia As Date = Now
    Public KodUrzedu As String = ObjApp.Config.FirmaUrzadSkarbowyKod
    Public Rok As Integer = Now.Year
    Public Miesiac As Integer = Now.Month

    Public Deklaracja As CApp.YesNo = CApp.YesNo.No
    Public Ewidencja As CApp.YesNo = CApp.YesNo.No
End Class
