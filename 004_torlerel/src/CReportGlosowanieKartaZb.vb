''' <summary>
''' Forwards all arguments to CBaseReportGlosowanie under the report name "GlosowanieKartaZb",
''' swapping voting and filter into the base's parameter order.
''' </summary>
Public NotInheritable Class CReportGlosowanieKartaZb
  Inherits CBaseReportGlosowanie

  Public Sub New(ByVal lObjGlosowanie As CGlosowanie, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjPrintGlosowania As CPrintGlosowania, Optional ByVal lObjGlos As CGlos = Nothing)
    MyBase.New("GlosowanieKartaZb", lObjFiltr, lObjGlosowanie, lObjPrintGlosowania, lObjGlos)
  End Sub

End Class
