''' <summary>
''' Uses CBaseReportGlosowanie unchanged under the report name "GlosowanieLista"; the constructor
''' forwards its arguments, filter first, and the vote may be omitted.
''' </summary>
Public NotInheritable Class CReportGlosowanieLista
  Inherits CBaseReportGlosowanie

  Public Sub New(ByVal lObjGlosowanie As CGlosowanie, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjPrintGlosowania As CPrintGlosowania, Optional ByVal lObjGlos As CGlos = Nothing)
    MyBase.New("GlosowanieLista", lObjFiltr, lObjGlosowanie, lObjPrintGlosowania, lObjGlos)
  End Sub

End Class
