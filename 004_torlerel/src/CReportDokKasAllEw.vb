' Supplies the "DokKasRapAllEw" report with a set of named SQL commands for cash data over a date
' range. PrepareReportTables defers entirely to the base class, and GetCollSqlCommands builds the
' queries. Dictionary tables such as cash desks, document types, periods and cash reports are read
' whole. Document and item tables are limited by the filter's DataOd and DataDo through SQL
' parameters. Turnover before DataOd is summed per cash desk. The title and criteria repeat the
' date range.
Imports System.Data.SqlClient

Public Class CReportDokKasAllEw
    Inherits CBaseReportAllEw

    Private mvarFiltrDataOdDo As CFiltrDataOdDo

    Public Sub New(lObjFiltrDataOdDo As CFiltrDataOdDo)
        MyBase.New("DokKasRapAllEw")
        mvarFiltrDataOdDo = lObjFiltrDataOdDo

    End Sub

    ''' <summary>
    ''' Adds nothing to the base preparation; this report's data is defined only by the commands
    ''' from GetCollSqlCommands.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        MyBase.PrepareReportTables()

    End Sub

    ''' <summary>
    ''' Each command carries a TableName that names its result table, and the commands are returned
    ''' in the order they are added. The first four commands load every row of their table with no
    ''' condition.
    ''' </summary>
    Public Overrides Function GetCollSqlCommands() As Collection
        Dim lCollRes As New Collection
        Dim lObjSqlCmd As CSqlCommand

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbKasy"
        lObjSqlCmd.Command = "SELECT Id, Nazwa, Opis, Sort, Symbol, NrKonta"
        lObjSqlCmd.From = "FROM tbKasy"
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbTypyDokumentowKasowych"
        lObjSqlCmd.Command = "SELECT Id, Nazwa, Opis, Sort, Symbol, IdTypuKpw"
        lObjSqlCmd.From = "FROM tbTypyDokumentowKasowych"
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbOkresy"
        lObjSqlCmd.Command = "SELECT Id, Nazwa"
        lObjSqlCmd.From = "FROM tbOkresy"
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbRaportyKasowe"
        lObjSqlCmd.Command = "SELECT Id, IdKasy, NrKolejny, NrDokumentu, IdOkresu, DataOd, DataDo, WrP, WrK, Status"
        lObjSqlCmd.From = "FROM tbRaportyKasowe"
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        ' Reads tbRaportyKasowe again under another table name, keeping only reports with
        ' NrKolejny = 1. GROUP BY lists every selected column including Id, so no rows are merged.
        lObjSqlCmd.TableName = "tbRaportyKasoweBo"
        lObjSqlCmd.Command = "SELECT Id, IdKasy, NrKolejny, NrDokumentu, IdOkresu, DataOd, DataDo, WrP, WrK, Status"
        lObjSqlCmd.From = "FROM tbRaportyKasowe"
        lObjSqlCmd.GroupBy = "GROUP BY Id, IdKasy, NrKolejny, NrDokumentu, IdOkresu, DataOd, DataDo, WrP, WrK, Status"
        lObjSqlCmd.WhereItems.Add("NrKolejny = 1")
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbObrotyKasoweOdBo"
        ' Sums, per cash desk, the amounts of all cash documents dated before the range start.
        ' Amounts of types with IdTypuKpw 0 go to WrP and those with IdTypuKpw 1 go to WrR; any
        ' other value adds to neither. For example, earlier documents of 100 (type 0) and 40 (type
        ' 1) give WrP 100 and WrR 40. A desk with no earlier documents yields no row.
        lObjSqlCmd.Command = "SELECT tbKasy.Id AS IdKasy, " &
                            "SUM(CASE WHEN tbTypyDokumentowKasowych.IdTypuKpw = 0 THEN tbDokumentyKasowe.Kwota ELSE 0 END) AS WrP, " &
                            "SUM(CASE WHEN tbTypyDokumentowKasowych.IdTypuKpw = 1 THEN tbDokumentyKasowe.Kwota ELSE 0 END) AS 'WrR'"
        lObjSqlCmd.From = "FROM  tbDokumentyKasowe INNER JOIN " &
                            "tbTypyDokumentowKasowych ON tbDokumentyKasowe.IdTypuDokumentuKasowego = tbTypyDokumentowKasowych.Id INNER JOIN " &
                            "tbRaportyKasowe ON tbDokumentyKasowe.IdRaportuKasowego = tbRaportyKasowe.Id INNER JOIN " &
                            "tbKasy ON tbRaportyKasowe.IdKasy = tbKasy.Id"
        lObjSqlCmd.GroupBy = "GROUP BY tbKasy.Id"
        lObjSqlCmd.WhereItems.Add("tbDokumentyKasowe.DataDokumentu < @DataOd")
        ' The start date is passed as a parameter instead of being joined into the SQL text. The
        ' comparison is strict, so documents dated exactly DataOd fall into the range tables
        ' instead.
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(mvarFiltrDataOdDo.DataOd)))
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbDokumentyKasowe"
        lObjSqlCmd.Command = "SELECT Id, IdOkresu, NrKolejny, NrDokumentu, DataDokumentu, Tresc, Ksiegi, IdRaportuKasowego, IdTypuDokumentuKasowego, KontrahentNazwa, KontrahentUlica, KontrahentPoczta, Kwota, NrKonta"
        lObjSqlCmd.From = "FROM tbDokumentyKasowe"
        ' Both bounds are inclusive. DataOd goes through PVMinDate and DataDo goes through
        ' PVMaxDate before being bound.
        lObjSqlCmd.WhereItems.Add("DataDokumentu >= @DataOd AND DataDokumentu <= @DataDo")
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(mvarFiltrDataOdDo.DataOd)))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(mvarFiltrDataOdDo.DataDo)))
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.TableName = "tbPozycjeDokumentowKasowych"
        ' Items carry no date of their own, so they are joined to their parent document. This
        ' filters them by the parent's DataDokumentu and supplies its IdRaportuKasowego alongside
        ' each item.
        lObjSqlCmd.Command = "SELECT tbPozycjeDokumentowKasowych.Id, tbPozycjeDokumentowKasowych.IdDokumentu, tbDokumentyKasowe.IdRaportuKasowego, tbPozycjeDokumentowKasowych.Tresc, tbPozycjeDokumentowKasowych.Kwota"
        lObjSqlCmd.From = "FROM tbPozycjeDokumentowKasowych" &
                            " INNER JOIN tbDokumentyKasowe" &
                            " ON tbPozycjeDokumentowKasowych.IdDokumentu = tbDokumentyKasowe.Id"
        lObjSqlCmd.WhereItems.Add("tbDokumentyKasowe.DataDokumentu >= @DataOd AND tbDokumentyKasowe.DataDokumentu <= @DataDo")
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(mvarFiltrDataOdDo.DataOd)))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(mvarFiltrDataOdDo.DataDo)))
        lCollRes.Add(lObjSqlCmd)
        '-----------------------------------------------------------------------

        Return lCollRes

    End Function

    Protected Overrides ReadOnly Property Tytul As String
        Get
            ' Both dates are formatted as yyyy-MM-dd, which is the same form the Kryteria text
            ' uses.
            Dim lStrRes As String = "Dokumenty kasowe od: " & Format(mvarFiltrDataOdDo.DataOd, "yyyy-MM-dd") & " do: " & Format(mvarFiltrDataOdDo.DataDo, "yyyy-MM-dd")

            Return lStrRes
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Dim lStrRes As String = ""

            lStrRes = "Okres od: " & Format(mvarFiltrDataOdDo.DataOd, "yyyy-MM-dd") & " do: " & Format(mvarFiltrDataOdDo.DataDo, "yyyy-MM-dd")

            Return lStrRes
        End Get
    End Property


End Class
