' Binds the report name DokCzPowWl to the shared owner-statement base, passing filter, print
' options and optional owner id unchanged.
Imports torlerel.CBaseReportDokCzPowWl

Public Class CReportDokCzPowWl
  Inherits CBaseReportDokCzPowWl

  Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lObjPrintDokCzWl As CPrintDokCzPowWl, Optional ByVal lIdWlasciciela As Integer = 0)
    MyBase.New("DokCzPowWl", lObjFiltr, lObjPrintDokCzWl, lIdWlasciciela)
  End Sub
End Class
