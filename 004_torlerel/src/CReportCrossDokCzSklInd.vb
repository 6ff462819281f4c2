' Builds the data set for a report of tbDokumentyCzynszowe amounts summed per year, building,
' tbLokale row, payer entry and tbSkladniki entry. The rows are filtered by a date range and by
' optional name filters taken from a CFiltrCrossDokCzSklInd. The constructor runs the query at
' once through CreateDataSet and keeps the result, which ReportDataSet hands to the base report,
' so PrepareReportTables only registers formula fields. CreateDataSet fills a main table for the
' system year, then queries each year of the range from last to first and merges every result into
' it. Tytul and Kryteria describe the same filter as text.
Imports CrystalDecisions.CrystalReports.Engine

Public Class CReportCrossDokCzSklInd
    Inherits CBaseReport

    Private ObjFiltr As CFiltrCrossDokCzSklInd

    ''' <summary>
    ''' The filter is read for data only here, through CreateDataSet; changes made to it later still
    ''' reach Tytul and Kryteria but not the data set already built.
    ''' </summary>
    Public Sub New(lObjFiltr As CFiltrCrossDokCzSklInd)
        MyBase.New("CrossDokCzSklInd")
        ObjFiltr = lObjFiltr
        mvarDataSet = CreateDataSet()
    End Sub

    ''' <summary>
    ''' No CReportTable is added, because the rows come from the prebuilt data set exposed by
    ''' ReportDataSet.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()


        'Add formula fields
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)


    End Sub
    ''' <summary>
    ''' Assigned once in the constructor and not rebuilt afterwards.
    ''' </summary>
    Private mvarDataSet As DataSet

    Protected Overrides ReadOnly Property ReportDataSet As DataSet
        Get
            Return mvarDataSet
        End Get
    End Property


    ''' <summary>
    ''' Returns a DataSet holding one table named tbMainTable. When the first query fails, a message
    ''' box is shown and the table is empty.
    ''' </summary>
    Private Function CreateDataSet() As DataSet

        Dim lObjDataSet As DataSet = Nothing
        Dim lObjDataTableMain As DataTable = Nothing
        Dim lObjDataTableAux As DataTable = Nothing
        Dim lRok As Short
        Dim lObjSqlCommand As CSqlCommand = Nothing
        Dim lSkladnik As CSkladnik = Nothing
        Dim lSQL As String = ""
        Dim lFromSQL As String = ""
        Dim lObjRet As New CRet

        Dim lObjGlobalChanges As New CGlobalChanges
        Dim lWhereStr As String = ""
        Dim lGroupByStr As String = ""
        Dim lNrSkladnika As Integer = 0

        ' Every non-aggregated column here must also appear in lGroupByStr, or the grouped SQL is
        ' rejected; the three SUMs add up the net, VAT and gross amounts of positions inside each
        ' group.
        lSQL = "SELECT " & _
                    "YEAR(tbDokumentyCzynszowe.DataDokumentu) AS Rok, " & _
                    "tbBudynki.Nazwa AS NazwaBudynku, " & _
                    "tbBudynki.Ulica, " & _
                    "tbBudynki.Poczta, " & _
                    "tbBudynki.NrEw, " & _
                    "tbLokale.NrLokalu, " & _
                    "tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, " & _
                    "tbPozycjeSlownikow.NrWSlowniku, " & _
                    "tbPozycjeSlownikow.NrKontaValue, " & _
                    "tbPozycjeSlownikow.NrKonta, " & _
                    "tbPozycjeSlownikow.Miejscowosc AS MiejscowoscPozycjiSlownika, " & _
                    "tbPozycjeSlownikow.Ulica AS UlicaPozycjiSlownika, " & _
                    "tbPozycjeSlownikow.Poczta AS PocztaPozycjiSlownika, " & _
                    "SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNettoPozycjiDokumentu, " & _
                    "SUM(tbPozycjeDokumentowCzynszowych.WrVat) AS WrVatPozycjiDokumentu, " & _
                    "SUM(tbPozycjeDokumentowCzynszowych.WrBrutto) AS WrBruttoPozycjiDokumentu, " & _
                    "tbSkladniki.Nazwa AS NazwaSkladnika"

        ' tbTypyDokumentowCzynszowych, tbOsiedla and tbNieruchomosci are joined only so the
        ' optional filters can test their names. Because every join is INNER, a document lacking
        ' any linked row drops out of the report.
        lFromSQL = " FROM " & _
                        "tbDokumentyCzynszowe " & _
                        "INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego " & _
                        "INNER JOIN tbSkladniki ON tbPozycjeDokumentowCzynszowych.IdSkladnika = tbSkladniki.Id " & _
                        "INNER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdPlatnika = tbPozycjeSlownikow.Id " & _
                        "INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id " & _
                        "INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id " & _
                        "INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id " & _
                        "INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id " & _
                        "INNER JOIN tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id"

        ' Grouping by the year of DataDokumentu gives one row per year for each building, tbLokale
        ' row, payer entry and tbSkladniki name.
        lGroupByStr = "GROUP BY YEAR(tbDokumentyCzynszowe.DataDokumentu), tbBudynki.Nazwa, tbBudynki.Ulica, " & _
                    "tbBudynki.Poczta, tbBudynki.NrEw, tbLokale.NrLokalu, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.NrWSlowniku, " & _
                    "tbPozycjeSlownikow.NrKontaValue, tbPozycjeSlownikow.NrKonta, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, " & _
                    "tbPozycjeSlownikow.Poczta, tbSkladniki.Nazwa"

        lObjSqlCommand = New CSqlCommand
        lObjSqlCommand.Command = lSQL
        lObjSqlCommand.From = lFromSQL
        lObjSqlCommand.GroupBy = lGroupByStr

        ' Both bounds are inclusive and passed as parameters, after PVMinDate and PVMaxDate are
        ' applied to the filter's dates.
        lObjSqlCommand.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu >= @DataOd")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(ObjFiltr.DataOd)))
        lObjSqlCommand.WhereItems.Add("tbDokumentyCzynszowe.DataDokumentu <= @DataDo")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(ObjFiltr.DataDo)))


        ' Each optional filter matches by name and adds its condition together with its own named
        ' parameter, keeping the condition text and the parameter list paired.
        If ObjFiltr.DlaOsiedla Then
            lObjSqlCommand.WhereItems.Add("tbOsiedla.Nazwa = @NazwaOsiedla")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaOsiedla", ObjFiltr.Osiedle.Nazwa))
        End If

        If ObjFiltr.DlaNieruchomosci Then
            lObjSqlCommand.WhereItems.Add("tbNieruchomosci.Nazwa = @NazwaNieruchomosci")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaNieruchomosci", ObjFiltr.Nieruchomosc.Nazwa))
        End If

        If ObjFiltr.DlaBudynku Then
            lObjSqlCommand.WhereItems.Add("tbBudynki.Nazwa = @NazwaBudynku")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaBudynku", ObjFiltr.Budynek.Nazwa))
        End If

        If ObjFiltr.DlaTypuDokumentuCzynszowego Then
            lObjSqlCommand.WhereItems.Add("tbTypyDokumentowCzynszowych.Nazwa = @NazwaTypuDokumentu")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaTypuDokumentu", ObjFiltr.TypDokumentuCzynszowego.Nazwa))
        End If

        ' The chosen entries form one parenthesised OR group, so it combines correctly with the
        ' other conditions. For example, two entries give "(tbSkladniki.Nazwa = @Skladnik0 OR
        ' tbSkladniki.Nazwa = @Skladnik1)" plus the parameters @Skladnik0 and @Skladnik1. With an
        ' empty list, no condition is added and every entry is reported.
        If ObjFiltr.WybraneSkladniki Then
            If ObjFiltr.Skladniki.Count > 0 Then
                For Each lSkladnik In ObjFiltr.Skladniki
                    lWhereStr = lWhereStr & IIf(lWhereStr = "", "", " OR ") & "tbSkladniki.Nazwa = @Skladnik" & lNrSkladnika
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Skladnik" & lNrSkladnika, lSkladnik.Nazwa))
                    lNrSkladnika += 1
                Next
                lObjSqlCommand.WhereItems.Add("(" & lWhereStr & ")")
            End If
        End If
        ' This condition must be added last, because the RemoveAt after the first fill drops the
        ' final WhereItems entry so the per-year queries run without it.
        lObjSqlCommand.WhereItems.Add("tbDokumentyCzynszowe.Id = 0")


        'Pobieranie tabeli Main
        lObjRet = lObjGlobalChanges.GlobalFillDataTable(ObjApp.Ewidencja.Symbol, lObjSqlCommand, lObjDataTableMain, CShort(Year(ObjApp.DataSystemowa)))

        ' The first fill, for the system year and with the Id = 0 condition, creates the table
        ' that later per-year results are merged into. A result whose first message is "Brak
        ' rekordów." counts as success, so an empty answer still lets loading continue.
        If lObjRet.BResult Or lObjRet(0) = "Brak rekordów." Then
            ' Removes the Id = 0 condition, which is the last item in WhereItems.
            lObjSqlCommand.WhereItems.RemoveAt(lObjSqlCommand.WhereItems.Count - 1)

            'Pobieranie pozostałych tabel
            For lRok = Year(ObjFiltr.DataDo) To Year(ObjFiltr.DataOd) Step -1

                ' The loop walks years downward from DataDo's year to DataOd's year and passes
                ' each year to the fill; a range covering three calendar years makes three
                ' queries, the latest first. If DataDo's year is earlier than DataOd's, no year is
                ' queried. Each year gets a fresh table, so its rows do not mix with the previous
                ' year's before the merge.
                lObjDataTableAux = New DataTable
                lObjRet = lObjGlobalChanges.GlobalFillDataTable(ObjApp.Ewidencja.Symbol, lObjSqlCommand, lObjDataTableAux, lRok)

                If lObjRet.BResult Or lObjRet(0) = "Brak rekordów." Then
                    ' Adds the year's rows to the main table. A failing year only shows a message
                    ' naming the year, and the remaining years still load.
                    lObjDataTableMain.Merge(lObjDataTableAux)
                Else
                    lObjRet.MessageBox("Rok: " & lRok, vbInformation)
                End If
            Next
        Else
            lObjRet.MessageBox("Błąd tworzenia tabeli podstawowej", vbInformation)
            ' An empty table replaces the main one so the data set can still be built and the
            ' report opens with no rows.
            lObjDataTableMain = New DataTable
        End If

        lObjDataSet = New DataSet
        ' The table is renamed before it is added, so the report finds it under tbMainTable.
        lObjDataTableMain.TableName = "tbMainTable"
        lObjDataSet.Tables.Add(lObjDataTableMain)

        Return lObjDataSet

    End Function

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' Both dates use the yyyy-MM-dd format and are the same bounds the query used.
            Return "Dokumenty czynszowe od: " & Format(ObjFiltr.DataOd, "yyyy-MM-dd") & " do: " & Format(ObjFiltr.DataDo, "yyyy-MM-dd")
        End Get
    End Property

    ' w zaleznosci od raportu zwroci wartosc true/false
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get

            ' Adds one line per active filter, in the same order and under the same conditions as
            ' CreateDataSet, each ended by vbNewLine. When no optional filter is active, the
            ' result is an empty string.
            Dim mvarKryteria As String = ""
            Dim lSkladnik As CSkladnik = Nothing

            If ObjFiltr.DlaOsiedla Then
                mvarKryteria = mvarKryteria & "Osiedle: " & ObjFiltr.Osiedle.Nazwa & vbNewLine
            End If

            If ObjFiltr.DlaNieruchomosci Then
                mvarKryteria = mvarKryteria & "Nieruchomość: " & ObjFiltr.Nieruchomosc.Nazwa & vbNewLine
            End If

            If ObjFiltr.DlaBudynku Then
                mvarKryteria = mvarKryteria & "Budynek: " & ObjFiltr.Budynek.Nazwa & vbNewLine
            End If

            If ObjFiltr.DlaTypuDokumentuCzynszowego Then
                mvarKryteria = mvarKryteria & "Typ dokumentu: " & ObjFiltr.TypDokumentuCzynszowego.Nazwa & vbNewLine
            End If

            If ObjFiltr.WybraneSkladniki Then
                If ObjFiltr.Skladniki.Count > 0 Then
                    ' Adds one line per chosen entry; an empty list adds nothing, matching the
                    ' query, which then has no condition on tbSkladniki.
                    For Each lSkladnik In ObjFiltr.Skladniki
                        mvarKryteria = mvarKryteria & "Składnik: " & lSkladnik.Nazwa & vbNewLine
                    Next
                End If
            End If

            Return mvarKryteria

        End Get
    End Property


End Class
