''' <summary>
''' Report named "DokKsefLista" over a CFiltrDokumentyKsef filter, with all behaviour inherited from
''' CBaseReportDokKsef.
''' </summary>
Public Class CReportDokKsefLista
    Inherits CBaseReportDokKsef

    Public Sub New(lFiltr As CFiltrDokumentyKsef)
        MyBase.New("DokKsefLista", lFiltr, Nothing)
    End Sub

End Class
