''' <summary>
''' Pairs a CSchematKsST with a caller's integer id list, kept by reference.
''' </summary>
Public Class CZmianaSchematuKs
    Public SchematKs As CSchematKsST
    Public SrodkiTrwale As New List(Of Integer)

    Public Sub New(lSrodkiTrwale As List(Of Integer))
        SrodkiTrwale = lSrodkiTrwale
    End Sub
End Class
