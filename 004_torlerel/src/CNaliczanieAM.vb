''' <summary>
''' Pairs a period with a document kind; the constructor sets only Okres and leaves
''' RodzajDokumentuST Nothing.
''' </summary>
Public Class CNaliczanieAM
    Public Okres As COkres
    Public RodzajDokumentuST As CRodzajDokumentuST
    Public Sub New(ByVal lOkres As COkres)
        Okres = lOkres
    End Sub
End Class
