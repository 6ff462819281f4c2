''' <summary>
''' Uses the tables prepared by CBaseReportGlosowanie under the name "GlosowaniePods", then adds one
''' formula field, HideGlosy, taken from the print options and typed as Decimal.
''' </summary>
Public Class CReportGlosowaniePods
  Inherits CBaseReportGlosowanie

  Public Sub New(ByVal lObjGlosowanie As CGlosowanie, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjPrintGlosowania As CPrintGlosowania, Optional ByVal lObjGlos As CGlos = Nothing)
    MyBase.New("GlosowaniePods", lObjFiltr, lObjGlosowanie, lObjPrintGlosowania, lObjGlos)
  End Sub

  Protected Overrides Sub PrepareReportTables()
    MyBase.PrepareReportTables()
    FormulaFields.Add(New CReportFormulaField("HideGlosy", mvarPrintGlosowania.HideGlosy, CReportFormulaField.FieldType.Decimal))
  End Sub

End Class
