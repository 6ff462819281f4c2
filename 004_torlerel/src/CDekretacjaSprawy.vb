''' <summary>
''' Holds two CUser participants, a deadline defaulting to ObjApp.DataSystemowa, and free text.
''' </summary>
Public Class CDekretacjaSprawy
    Public Zleceniobiorca As CUser
    Public Zleceniodawca As CUser
    Public Termin As DateTime = ObjApp.DataSystemowa
    Public TrescDekretacji As String = ""
End Class
