''' <summary>
''' Goods and services sales summary report "DokSprzZestTow", built from the sales-document base
''' report with the given filter and its own title.
''' </summary>
Public Class CReportDokSprzZestTow
    Inherits CBaseReportDokSprzDok

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentySprzedazy)
        MyBase.New("DokSprzZestTow", lObjFiltr)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Tytul = "Zestawienie sprzedaży towarów i usług"
        End Get
    End Property

End Class
