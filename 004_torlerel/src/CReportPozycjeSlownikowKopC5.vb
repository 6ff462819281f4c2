''' <summary>
''' Report PozycjeSlownikowKopC5, built entirely by the base class from the given print settings.
''' </summary>
Public Class CReportPozycjeSlownikowKopC5
  Inherits CBaseReportPozycjeSlownikow

  Public Sub New(ByVal lObjPrintPozycjeSlownikow As CPrintPozycjeSlownikow)
    MyBase.New("PozycjeSlownikowKopC5", lObjPrintPozycjeSlownikow)
  End Sub
End Class
