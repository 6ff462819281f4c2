''' <summary>
''' Runs CBaseReportRozrachunkiPoza under the report name "RozrPoza", passing the filter through
''' unchanged.
''' </summary>
Public Class CReportRozrachunkiPoza
    Inherits CBaseReportRozrachunkiPoza

    Public Sub New(ByVal lObjFiltr As CFiltrRozrachunkiPoza)
        MyBase.New("RozrPoza", lObjFiltr)
    End Sub

End Class
