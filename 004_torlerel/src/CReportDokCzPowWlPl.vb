' Binds the report name DokCzPowWlPl to the shared owner-statement base, passing all arguments
' through unchanged.
Imports torlerel.CBaseReportDokCzPowWl

Public Class CReportDokCzPowWlPl
  Inherits CBaseReportDokCzPowWl

  Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lObjPrintDokCzWl As CPrintDokCzPowWl, Optional ByVal lIdWlasciciela As Integer = 0)
    MyBase.New("DokCzPowWlPl", lObjFiltr, lObjPrintDokCzWl, lIdWlasciciela)
  End Sub
End Class
