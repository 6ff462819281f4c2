''' <summary>
''' Carries one EWybor choice between EmailZwykly and EmailGlosowanie, defaulting to EmailZwykly.
''' </summary>
Public Class CGlosowanieWyborPowEmail
    Inherits CObject
    'types
    Public Enum EWybor
        EmailZwykly = 0
        EmailGlosowanie = 1
    End Enum
    'properies
    Public Wybor As EWybor = EWybor.EmailZwykly
End Class
