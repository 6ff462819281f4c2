''' <summary>
''' Passes the Bo2Anal report name with the filter and data set.
''' </summary>
Public Class CReportBo2Anal
    Inherits CBaseReportBo2

    Friend Sub New(ByVal lObjFiltr As CFiltrBo2, ByVal lObjDataSet As DataSet)
        MyBase.New("Bo2Anal", lObjFiltr, lObjDataSet)
    End Sub

End Class
