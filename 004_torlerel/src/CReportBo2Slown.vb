''' <summary>
''' Passes the Bo2Slown report name with the filter and data set.
''' </summary>
Public Class CReportBo2Slown
    Inherits CBaseReportBo2

    Friend Sub New(ByVal lObjFiltr As CFiltrBo2, ByVal lObjDataSet As DataSet)
        MyBase.New("Bo2Slown", lObjFiltr, lObjDataSet)
    End Sub

End Class
