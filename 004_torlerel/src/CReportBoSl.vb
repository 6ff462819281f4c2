' Report "BoSl" built by CBaseReportBo.
Option Strict On
Option Explicit On

Public Class CReportBoSl
    Inherits torlerel.CBaseReportBo

    Friend Sub New(ByVal lObjFiltr As CFiltrBo)
        MyBase.New("BoSl", lObjFiltr)
    End Sub
End Class
