''' <summary>
''' Adds the same CWezwPotw formula fields as CReportRozrachunkiKsWezwPotwKK on top of
''' CBaseReportRozrachunkiPoza, after the base PrepareReportTables has run. It appends no table of
''' its own, so the data comes only from the base report.
''' </summary>
Public Class CReportRozrachunkiPozaWezwPotw
    Inherits CBaseReportRozrachunkiPoza

    Private mvarWezwPotw As CWezwPotw


    Public Sub New(ByVal lObjFiltr As CFiltrRozrachunkiPoza, ByVal lObjWezwPotw As CWezwPotw)
        MyBase.New("RozrPozaWezwPotw", lObjFiltr)
        mvarWezwPotw = lObjWezwPotw
    End Sub


    Protected Overrides Sub PrepareReportTables()

        MyBase.PrepareReportTables()

        AddFormulaFields(CBaseReport.eFieldsType.UserName)

        FormulaFields.Add(New CReportFormulaField("PismoTytul", mvarWezwPotw.Tytul))
        FormulaFields.Add(New CReportFormulaField("DataSalda", mvarFiltr.Okres.MaxDate.Date, CReportFormulaField.FieldType.Other))
        FormulaFields.Add(New CReportFormulaField("PismoTresc", mvarWezwPotw.Tekst.Tresc))
        FormulaFields.Add(New CReportFormulaField("ShowOdsetki", mvarWezwPotw.Odsetki, CReportFormulaField.FieldType.Boolean))

        ' Only Slownikowe accounts get a Dotyczy text, taken from Nazwa. Every other account type
        ' gets an empty field, so the field always exists.
        If mvarFiltr.FiltrKonto.Konto.TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
            FormulaFields.Add(New CReportFormulaField("Dotyczy", "Dotyczy: " & mvarFiltr.FiltrKonto.Konto.Nazwa))
        Else
            FormulaFields.Add(New CReportFormulaField("Dotyczy", ""))
        End If

    End Sub


End Class
