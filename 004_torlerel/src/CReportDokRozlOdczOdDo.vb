' Builds the four tables of a consumption report for every settlement whose period lies between
' OkresOd and OkresDo: settlements, settlement documents, their items and meter readings. Each
' table is filtered on its own by the same inclusive RokMiesiac range. Items and readings have no
' period column, so they reach it through tbRozliczenia and tbOkresy. The range bounds are also
' passed as formula fields, and the title spells out both periods.
Imports System.Data.SqlClient

Public Class CReportDokRozlOdczOdDo
    Inherits CBaseReport

    Private mvarFiltrOkresOdDo As CFiltrOkresOdDo

    Public Sub New(lObjFiltrOkresOdDo As CFiltrOkresOdDo)
        MyBase.New("DokRozlOdczOdDo")

        mvarFiltrOkresOdDo = lObjFiltrOkresOdDo

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjSqlCmd = New CSqlCommand

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbRozliczenia")

        lObjSqlCmd.Command = "SELECT Id, NazwaRozliczenia, Opis, IdTypuRozliczenia, NazwaTypuRozliczenia, Typ, IdOkresu, RokMiesiac, NazwaOkresu, DataRozliczenia, DataOd, DataDo"
        lObjSqlCmd.From = "FROM V_ROZLICZENIA"
        ' RokMiesiac values are concatenated as numbers and both bounds are inclusive. When
        ' OkresOd and OkresDo are the same period, only that period's settlements match.
        lObjSqlCmd.WhereItems.Add("RokMiesiac >= " & mvarFiltrOkresOdDo.OkresOd.RokMiesiac)
        lObjSqlCmd.WhereItems.Add("RokMiesiac <= " & mvarFiltrOkresOdDo.OkresDo.RokMiesiac)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '---------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjTb = New CReportTable("tbDokumenty")

        lObjSqlCmd.Command = "SELECT Id, IdOkresu, RokMiesiac, NazwaOkresu, NrKolejny, NrDokumentu, DataDokumentu, " &
            "TerminPlatnosci, Ksiegi, IdRozliczenia, DataOd, DataDo, IloscDni, IdLokalu, NazwaTypuLokalu, NazwaBudynku, UlicaBudynku, " &
            "NrLokalu, IdPlatnikaLokalu, IdPlatnika, IdWlasciciela, NazwaPlatnika, UlicaPlatnika, PlatnikaPoczta, " &
            "WrNetto, WrVat, WrBrutto, WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, " &
            "WrRazemNetto, WrRazemVat, WrRazemBrutto"
        lObjSqlCmd.From = "FROM V_DOKUMENTY_ROZLICZEN"
        ' The documents view has its own RokMiesiac column, so it is filtered directly with the
        ' same bounds. That keeps it consistent with the settlements table.
        lObjSqlCmd.WhereItems.Add("RokMiesiac >= " & mvarFiltrOkresOdDo.OkresOd.RokMiesiac)
        lObjSqlCmd.WhereItems.Add("RokMiesiac <= " & mvarFiltrOkresOdDo.OkresDo.RokMiesiac)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '----------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjTb = New CReportTable("tbPozycje")

        lObjSqlCmd.Command = "SELECT V_POZ.Id, V_POZ.OwnerId, V_POZ.IdRozliczenia, V_POZ.IdDokumentu, V_POZ.IdSkladnika, V_POZ.NazwaSkladnika, " &
            "V_POZ.SortSkladnika, V_POZ.Pkwiu, V_POZ.IdJm, V_POZ.NazwaJm, V_POZ.IdStawkiVat, V_POZ.NazwaStawkiVat, V_POZ.StawkaStawkiVat, V_POZ.Ilosc, " &
            "V_POZ.CenaNetto, V_POZ.WrNetto, V_POZ.WrVat, V_POZ.WrBrutto, V_POZ.WrZaliczkiNetto, V_POZ.WrZaliczkiVat, V_POZ.WrZaliczkiBrutto, " &
            "V_POZ.IloscRoznic, V_POZ.WrRoznicNetto, V_POZ.WrRoznicVat, V_POZ.WrRoznicBrutto"
        ' The items view lacks a period, so it is joined to its settlement and that settlement's
        ' period. The inner joins drop items whose settlement or period row is missing.
        lObjSqlCmd.From = "FROM  V_DOKUMENTY_ROZLICZEN_POZYCJE AS V_POZ" & _
                        " INNER JOIN tbRozliczenia" & _
                        " ON V_POZ.IdRozliczenia = tbRozliczenia.Id" & _
                        " INNER JOIN tbOkresy" & _
                        " ON tbRozliczenia.IdOkresu = tbOkresy.Id"
        lObjSqlCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & mvarFiltrOkresOdDo.OkresOd.RokMiesiac)
        lObjSqlCmd.WhereItems.Add("tbOkresy.RokMiesiac <= " & mvarFiltrOkresOdDo.OkresDo.RokMiesiac)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '----------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjTb = New CReportTable("tbWskazaniaMiernikow")

        ' The readings carry both IdDokumentuRozliczenia and IdRozliczenia, so each reading can be
        ' related to its document and its settlement in the other tables.
        lObjSqlCmd.Command = "SELECT V_WSKAZ.Id, V_WSKAZ.IdDokumentuRozliczenia, V_WSKAZ.IdRozliczenia, V_WSKAZ.IdMiernika, V_WSKAZ.IdTypuMiernika, " & _
                                "V_WSKAZ.SymbolTypuMiernika, V_WSKAZ.NazwaTypuMiernika, V_WSKAZ.NrMiernika, V_WSKAZ.IdJm, V_WSKAZ.NazwaJm, " & _
                                "V_WSKAZ.StanPoprzedni, V_WSKAZ.StanAktualny, V_WSKAZ.Wskaznik, V_WSKAZ.Ilosc"
        ' The same join path as the items is used, so readings are selected by exactly the same
        ' period range.
        lObjSqlCmd.From = "FROM  V_WSKAZANIA_MIERNIKOW AS V_WSKAZ" & _
                        " INNER JOIN tbRozliczenia" & _
                        " ON V_WSKAZ.IdRozliczenia = tbRozliczenia.Id" & _
                        " INNER JOIN tbOkresy" & _
                        " ON tbRozliczenia.IdOkresu = tbOkresy.Id"
        lObjSqlCmd.WhereItems.Add("tbOkresy.RokMiesiac >= " & mvarFiltrOkresOdDo.OkresOd.RokMiesiac)
        lObjSqlCmd.WhereItems.Add("tbOkresy.RokMiesiac <= " & mvarFiltrOkresOdDo.OkresDo.RokMiesiac)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '----------------------------------------------------------------------------------

        FormulaFields.Add(New CReportFormulaField("RokMiesiacOd", mvarFiltrOkresOdDo.OkresOd.RokMiesiac, CReportFormulaField.FieldType.Decimal))
        FormulaFields.Add(New CReportFormulaField("RokMiesiacDo", mvarFiltrOkresOdDo.OkresDo.RokMiesiac, CReportFormulaField.FieldType.Decimal))

        ' No criteria field is added here; the title already carries the period range.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.UserName)
    End Sub

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Zestawienie zużycia od: " & mvarFiltrOkresOdDo.OkresOd.ToText() & " do: " & mvarFiltrOkresOdDo.OkresDo.ToText()
        End Get
    End Property

End Class
