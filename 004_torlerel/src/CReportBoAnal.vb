' Report "BoAnal" built by CBaseReportBo.
Option Strict On
Option Explicit On

Public Class CReportBoAnal
    Inherits torlerel.CBaseReportBo

    Friend Sub New(ByVal lObjFiltr As CFiltrBo)
        MyBase.New("BoAnal", lObjFiltr)
    End Sub
End Class
