''' <summary>
''' Report PozycjeSlownikowKopC6, built entirely by the base class from the given print settings.
''' </summary>
Public Class CReportPozycjeSlownikowKopC6
  Inherits CBaseReportPozycjeSlownikow

  Public Sub New(ByVal lObjPrintPozycjeSlownikow As CPrintPozycjeSlownikow)
    MyBase.New("PozycjeSlownikowKopC6", lObjPrintPozycjeSlownikow)
  End Sub
End Class
