''' <summary>
''' Three settings holders: an Okres with an account range and Sposob defaulting to Syntetycznie, a
''' set of YesNo flags with a CBudynek and TypyMiernikow, and a set of location filters with a date.
''' </summary>
Public NotInheritable Class CPrintKartKontAll
  Friend Okres As COkres
  Friend KontoOd As CKonto
  Friend KontoDo As CKonto
  Public Enum eSposob
    Syntetycznie
    Analitycznie
  End Enum
  Friend Sposob As eSposob = eSposob.Syntetycznie
End Class

Public Class CPrintZasobyLiczniki
  Public DrukujPlatnikWlasciciel As CApp.YesNo = CApp.YesNo.No
  Public Platnik As CApp.YesNo = CApp.YesNo.No
  Public Wlasciciel As CApp.YesNo = CApp.YesNo.No
  Public Budynek As CBudynek = Nothing
  Public TypyMiernikow As New CDbItemsCollection
End Class

Public NotInheritable Class CPrintZasobyRejestrKw
  Public Osiedle As COsiedle = Nothing
  Public Nieruchomosc As CNieruchomosc = Nothing
  Public Budynek As CBudynek = Nothing
  Public StatusLokalu As CStatusLokalu = Nothing
  Public DataWlasciciela As DateTime
  Public Sub New(lDataWlasciciela As DateTime)
    ' Only the date part is kept, so a time of 14:30 passed in is stored as midnight of the same
    ' day.
    DataWlasciciela = lDataWlasciciela.Date
  End Sub
End Class
