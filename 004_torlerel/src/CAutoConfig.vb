''' <summary>
''' Keeps configuration defaults in private fields: entity kind Spoldzielnia, one building,
''' RozrachunkiNaBudynki and KontaZespolu5 set to No, account numbers "204", "200" and "201", and a
''' Skladniki collection that starts empty.
''' </summary>
Public Class CAutoConfig
    Enum eRodzajPodmiotu
        Spoldzielnia = 0
        Wspolnota = 1
        All = 99
    End Enum
    Private mvarRodzajPodmiotu As eRodzajPodmiotu = eRodzajPodmiotu.Spoldzielnia
    Private mvarIloscBudynkow As Integer = 1
    Private mvarRozrachunkiNaBudynki As CApp.YesNo = CApp.YesNo.No
    Private mvarNrKontaWl As String = "204"
    Private mvarNrKontaDostawcy As String = "200"
    Private mvarNrKontaOdbiorcy As String = "201"
    Private mvarKontaZespolu5 As CApp.YesNo = CApp.YesNo.No
    Private mvarSkladniki As New Collection
    Private Sub Skladniki()

    End Sub
End Class
