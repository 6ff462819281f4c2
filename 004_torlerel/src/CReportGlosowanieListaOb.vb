''' <summary>
''' Builds the report "GlosowanieListaOb" on CBaseReportGlosowanie, always passing Nothing as the
''' vote, and replaces the title with the text given to the constructor.
''' </summary>
Public Class CReportGlosowanieListaOb
  Inherits CBaseReportGlosowanie

  Private mvarTytul As String = ""

  Public Sub New(ByVal lObjGlosowanie As CGlosowanie, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjPrintGlosowania As CPrintGlosowania, ByVal lStrTytul As String)
    MyBase.New("GlosowanieListaOb", lObjFiltr, lObjGlosowanie, lObjPrintGlosowania, Nothing)
    mvarTytul = lStrTytul
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return mvarTytul
    End Get
  End Property

End Class
