''' <summary>
''' Holds an account reference and three marker strings that are edited together.
''' </summary>
Public Class CZnacznikiJpkKonta
    Public Konto As CKonto
    Public JPK_KR_PD_S_12_1 As String
    Public JPK_KR_PD_S_12_2 As String
    Public JPK_KR_PD_S_12_3 As String
End Class
