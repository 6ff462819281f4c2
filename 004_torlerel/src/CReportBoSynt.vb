' Report "BoSynt" built by CBaseReportBo.
Option Strict On
Option Explicit On

Public Class CReportBoSynt
    Inherits torlerel.CBaseReportBo

    Friend Sub New(ByVal lObjFiltr As CFiltrBo)
        MyBase.New("BoSynt", lObjFiltr)
    End Sub


End Class
