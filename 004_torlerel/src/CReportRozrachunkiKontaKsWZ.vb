''' <summary>
''' Extends the account settlements report RozrKontaWZ with a text block, the account number and
''' name, a date and counterparty address fields.
''' </summary>
Public Class CReportRozrachunkiKontaKsWZ
  Inherits CBaseReportRozrachunkiKontaKs

  Private mvarTekst As CTekst

  Public Sub New(ByVal lObjItem As CKonto, ByVal lObjTekst As CTekst)
    MyBase.New("RozrKontaWZ", lObjItem)
    mvarTekst = lObjTekst
  End Sub

  Protected Overrides Sub PrepareReportTables()
    ' The base tables and fields are added first.
    MyBase.PrepareReportTables()

    FormulaFields.Add(New CReportFormulaField("Tekst", mvarTekst.Tresc))
    FormulaFields.Add(New CReportFormulaField("NrKonta", mvarKonto.NrKonta & " " & mvarKonto.Nazwa))
    ' Date is the calendar day of the last period's MaxDate in ObjApp.Okresy, formatted as
    ' year-month-day text.
    FormulaFields.Add(New CReportFormulaField("Data", Format(CType(ObjApp.Okresy.LastItem, COkres).MaxDate.Date, "yyyy-MM-dd"), CReportFormulaField.FieldType.Text))
    ' Dictionary-linked accounts take the name and address from their item; other accounts use the
    ' account name with blank address lines.
    If mvarKonto.SlownikowePozycja Then
      FormulaFields.Add(New CReportFormulaField("KontrahentNazwa", mvarKonto.PozycjaSlownika.Nazwa))
      FormulaFields.Add(New CReportFormulaField("KontrahentUlica", mvarKonto.PozycjaSlownika.Ulica))
      FormulaFields.Add(New CReportFormulaField("KontrahentPoczta", mvarKonto.PozycjaSlownika.Poczta))
    Else
      FormulaFields.Add(New CReportFormulaField("KontrahentNazwa", mvarKonto.Nazwa))
      FormulaFields.Add(New CReportFormulaField("KontrahentUlica", ""))
      FormulaFields.Add(New CReportFormulaField("KontrahentPoczta", ""))
    End If
  End Sub
End Class
