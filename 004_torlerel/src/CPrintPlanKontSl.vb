''' <summary>
''' Carries print options for a chart-of-accounts listing: the sort order (account number unless
''' changed) and an account object.
''' </summary>
Public Class CPrintPlanKontSl

#Region " Obiekty reprezentujące elementy wydruku "
  Public Enum ePrintPlanKontSort As Integer
    NrKonta = 0
    Nazwa = 1
    Poczta = 2
  End Enum

#End Region

#Region " Pola publiczne "
  Friend Sort As ePrintPlanKontSort = ePrintPlanKontSort.NrKonta ' Rodzaj sortowania
  Friend Konto As CKonto
#End Region

End Class
