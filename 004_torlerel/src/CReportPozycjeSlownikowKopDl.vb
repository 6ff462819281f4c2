''' <summary>
''' Report PozycjeSlownikowKopDl, built entirely by the base class from the given print settings.
''' </summary>
Public Class CReportPozycjeSlownikowKopDl
  Inherits CBaseReportPozycjeSlownikow

  Public Sub New(ByVal lObjPrintPozycjeSlownikow As CPrintPozycjeSlownikow)
    MyBase.New("PozycjeSlownikowKopDl", lObjPrintPozycjeSlownikow)
  End Sub
End Class
