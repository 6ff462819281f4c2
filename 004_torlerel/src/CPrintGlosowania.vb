''' <summary>
''' Holds YesNo flags, all defaulting to No except Adres, and a Selected list of integers; the
''' two-argument constructor sets only BrakGlosu and Adres and leaves the rest at their defaults.
''' </summary>
Public Class CPrintGlosowania
  Public BrakGlosu As CApp.YesNo = CApp.YesNo.No
  Public Adres As CApp.YesNo = CApp.YesNo.Yes
  Public Tekst As CTekst
  Public TylkoOdbiorcyWydrukow As CApp.YesNo = CApp.YesNo.No
  Public TrescUchwaly As CApp.YesNo = CApp.YesNo.No
  Public HideGlosy As CApp.YesNo = CApp.YesNo.No
  Public Selected As New List(Of Integer)
  Public Sub New()
  End Sub
  Public Sub New(lBrakGlosu As CApp.YesNo, lAdres As CApp.YesNo)
    BrakGlosu = lBrakGlosu
    Adres = lAdres
  End Sub
End Class
