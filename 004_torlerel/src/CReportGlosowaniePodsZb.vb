''' <summary>
''' Builds "GlosowaniePodsZb" on CBaseReportGlosowanie and, after the base prepares its tables, adds
''' a ShowTresc formula field carrying the print options' TrescUchwaly value as a Decimal.
''' </summary>
Public Class CReportGlosowaniePodsZb
  Inherits CBaseReportGlosowanie

  Public Sub New(ByVal lObjGlosowanie As CGlosowanie, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjPrintGlosowania As CPrintGlosowania, Optional ByVal lObjGlos As CGlos = Nothing)
    MyBase.New("GlosowaniePodsZb", lObjFiltr, lObjGlosowanie, lObjPrintGlosowania, lObjGlos)
  End Sub

  Protected Overrides Sub PrepareReportTables()
    MyBase.PrepareReportTables()
    FormulaFields.Add(New CReportFormulaField("ShowTresc", mvarPrintGlosowania.TrescUchwaly, CReportFormulaField.FieldType.Decimal))
  End Sub

End Class
