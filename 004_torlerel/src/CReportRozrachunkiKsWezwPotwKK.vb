''' <summary>
''' Extends CBaseReportRozrachunkiKs. After the base PrepareReportTables has run, it adds formula
''' fields: the user name, the title, text and Odsetki flag of the CWezwPotw, a DataSalda date and a
''' Dotyczy line. It then appends tbDokumenty, read from V_ZAPISY_KONT for the filter's account up
''' to the filter's end date.
''' </summary>
Public Class CReportRozrachunkiKsWezwPotwKK
    Inherits CBaseReportRozrachunkiKs

    Private mvarWezwPotw As CWezwPotw


    Public Sub New(ByVal lObjFiltr As CFiltrRozrachunkiKs, ByVal lObjWezwPotw As CWezwPotw)
        MyBase.New("RozrKsWezwPotwKK", lObjFiltr)
        mvarWezwPotw = lObjWezwPotw
    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lObjCommand As New CSqlCommand
        Dim lObjTable As CReportTable

        MyBase.PrepareReportTables()


        AddFormulaFields(CBaseReport.eFieldsType.UserName)

        FormulaFields.Add(New CReportFormulaField("PismoTytul", mvarWezwPotw.Tytul))
        ' DataSalda takes Okres.MaxDate with its time part dropped by .Date.
        FormulaFields.Add(New CReportFormulaField("DataSalda", mvarFiltr.Okres.MaxDate.Date, CReportFormulaField.FieldType.Other))
        FormulaFields.Add(New CReportFormulaField("PismoTresc", mvarWezwPotw.Tekst.Tresc))
        FormulaFields.Add(New CReportFormulaField("ShowOdsetki", mvarWezwPotw.Odsetki, CReportFormulaField.FieldType.Boolean))

        ' Slownikowe accounts show Nazwa, PozycjaSlownika accounts show NazwaSlownikowe, and any
        ' other type gets an empty string, so the Dotyczy field always exists.
        If mvarFiltr.FiltrKonto.Konto.TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
            FormulaFields.Add(New CReportFormulaField("Dotyczy", "Dotyczy: " & mvarFiltr.FiltrKonto.Konto.Nazwa))
        ElseIf mvarFiltr.FiltrKonto.Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
            FormulaFields.Add(New CReportFormulaField("Dotyczy", "Dotyczy: " & mvarFiltr.FiltrKonto.Konto.NazwaSlownikowe))
        Else
            FormulaFields.Add(New CReportFormulaField("Dotyczy", ""))
        End If

        lObjTable = New CReportTable("tbDokumenty")
        ' SUM with the GROUP BY folds all V_ZAPISY_KONT rows of one document and account number
        ' into one row with totals of KwotaWn and KwotaMa.
        lObjCommand.Command = "SELECT NrKontaValue, IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa "
        lObjCommand.From = "FROM V_ZAPISY_KONT"
        lObjCommand.GroupBy = "GROUP BY NrKontaValue, IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdRejestru, NazwaRejestru, NrKolejny, DataWprowadzenia, DataDokumentu, NrKsiegowy, NrDokumentu, Tresc, Ksiegi, Status "
        lObjCommand.OrderBy = "ORDER BY NrKontaValue, RokMiesiac, DataDokumentu, IdRejestru, NrKolejny, Ksiegi, IdDokumentu"
        lObjCommand.WhereItems.Add("DataDokumentu <= @DataDokumentu")
        lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", mvarFiltr.Okres.MaxDate))
        ' This is a prefix match built with the inlined length of the filter account's number. For
        ' a value of "201" the condition becomes Left(NrKontaValue,3) = @NrKontaValue, matching
        ' "201" and every longer number that starts with it.
        lObjCommand.WhereItems.Add("Left(NrKontaValue," & Len(mvarFiltr.FiltrKonto.Konto.NrKontaValue) & ") = @NrKontaValue")
        lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarFiltr.FiltrKonto.Konto.NrKontaValue))
        lObjTable.SqlCommand = lObjCommand
        Tables.Add(lObjTable)
    End Sub


End Class
