''' <summary>
''' Passes the Bo2Synt report name with the filter and data set.
''' </summary>
Public Class CReportBo2Synt
    Inherits CBaseReportBo2

    Friend Sub New(ByVal lObjFiltr As CFiltrBo2, ByVal lObjDataSet As DataSet)
        MyBase.New("Bo2Synt", lObjFiltr, lObjDataSet)
    End Sub

End Class
