' Owner statement with document detail: runs the shared table preparation, then adds fields
' describing the total.
Imports torlerel.CBaseReportDokCzPowWl

Public Class CReportDokCzPowWlDok
  Inherits CBaseReportDokCzPowWl

  Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lObjPrintDokCzWl As CPrintDokCzPowWl, Optional ByVal lIdWlasciciela As Integer = 0)
    MyBase.New("DokCzPowWlDok", lObjFiltr, lObjPrintDokCzWl, lIdWlasciciela)
  End Sub

  Protected Overrides Sub PrepareReportTables()
    MyBase.PrepareReportTables()
    ' When enabled, the flag is the decimal 1 and the texts for negative and positive totals pass
    ' through PVCrpText; when disabled, only the flag 0 is added and both text fields are absent.
    If mvarPrintDokCzPowWl.OpisKwotyRazemPokaz Then
      FormulaFields.Add(New CReportFormulaField("lStrRazemOplatyDodOpisPokaz", 1, CReportFormulaField.FieldType.Decimal))
      FormulaFields.Add(New CReportFormulaField("lStrRazemOplatyDodOpisUjemna", PVCrpText(mvarPrintDokCzPowWl.OpisKwotyRazemUjemna), CReportFormulaField.FieldType.Text))
      FormulaFields.Add(New CReportFormulaField("lStrRazemOplatyDodOpisDodatnia", PVCrpText(mvarPrintDokCzPowWl.OpisKwotyRazemDodatnia), CReportFormulaField.FieldType.Text))
    Else
      FormulaFields.Add(New CReportFormulaField("lStrRazemOplatyDodOpisPokaz", 0, CReportFormulaField.FieldType.Decimal))
    End If
  End Sub
End Class
