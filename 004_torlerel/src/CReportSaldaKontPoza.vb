''' <summary>
''' Runs CBaseReportSaldaKontPoza under the report name "SaldaKontPoza" with the given filter.
''' </summary>
Public Class CReportSaldaKontPoza
    Inherits CBaseReportSaldaKontPoza

    Friend Sub New(ByVal lObjFiltr As CFiltrSaldaKontPoza)
        MyBase.New("SaldaKontPoza", lObjFiltr)
    End Sub


End Class
