''' <summary>
''' Reuses CBaseReportSaldaKontPoza under the name "SaldaKontPozaSpr". It replaces the title with
''' one dated by the filter's end date and, after the base tables are prepared, adds the Ids of four
''' CTypKontaPoza types as formula fields.
''' </summary>
Public Class CReportSaldaKontPozaSpr
    Inherits CBaseReportSaldaKontPoza

    Friend Sub New(ByVal lObjFiltr As CFiltrSaldaKontPoza)
        MyBase.New("SaldaKontPozaSpr", lObjFiltr)
    End Sub


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' The date is formatted as yyyy-MM-dd, so any time part of MaxDate is left out.
            Return "Sprawozdanie finansowe na dzień: " & Format(Filtr.Okres.MaxDate, "yyyy-MM-dd")
        End Get
    End Property


    Protected Overrides Sub PrepareReportTables()

        MyBase.PrepareReportTables()

        ' Each Id is looked up through ObjApp.TypyKontPoza on every PrepareReportTables call and
        ' passed as a Decimal field.
        FormulaFields.Add(New CReportFormulaField("IdTypuKontaKasa", ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Kasa).Id, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("IdTypuKontaBank", ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Bank).Id, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("IdTypuKontaPrzychody", ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("IdTypuKontaKoszty", ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Koszty).Id, CReportFormulaField.FieldType.Decimal))

    End Sub


End Class
