''' <summary>
''' Feeds a report titled Powiadomienia with two tables: tbZasoby from view V_ZASOBY and
''' tbPlatnicyLokali from view V_PLATNICY_LOKALI. The location sub-filters of the CFiltrZasoby
''' update both commands in the same way, so both tables cover the same locations. The payer/owner
''' choice restricts only the second table in SQL, and a selection formula ties tbZasoby rows to
''' matching payer rows through IdLokalu.
''' </summary>
Public Class CReportZasobyOplPow
    Inherits CBaseReport

    Private mvarFiltr As CFiltrZasoby

    Friend Sub New(lObjFiltr As CFiltrZasoby)
        MyBase.New("ZasobyOplPow")
        mvarFiltr = lObjFiltr
    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        'Zasoby
        lObjSqlCommand = New CSqlCommand
        ' The first table holds one row per V_ZASOBY entry, with sort and name columns for
        ' grouping in the report.
        lObjTable = New CReportTable("tbZasoby")

        lObjSqlCommand.Command = "" & _
            "SELECT IdOsiedla, SortOsiedla, NazwaOsiedla, " & _
            "IdBudynku, SortBudynku, NazwaBudynku, " & _
            "IdNieruchomosci, SortNieruchomosci, NazwaNieruchomosci, " & _
            "IdLokalu, SortLokalu, IdTypuLokalu, NazwaTypuLokalu, NrLokalu, " & _
            "Powierzchnia, PowierzchniaDod, IloscOsob, IloscIzb, " & _
            "Udzial, IdTypuDokumentuCzynszowego, NazwaTypuDokumentuCzynszowego, " & _
            "Cecha"
        lObjSqlCommand.From = "FROM V_ZASOBY"

        ' Each sub-filter (Lokal, Budynek, Osiedle, Nieruchomosc, TypDokumentu, TypLokalu, Cecha)
        ' adjusts this command in turn. Cecha is applied only here and not to the payer table.
        mvarFiltr.Lokal.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Budynek.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Osiedle.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Nieruchomosc.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.TypDokumentu.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.TypLokalu.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Cecha.UpdateSqlCommand(lObjSqlCommand)

        ' Left empty, so no ORDER BY is requested in the SQL.
        lObjSqlCommand.OrderBy = ""

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        'Platnicy lokali
        lObjTable = New CReportTable("tbPlatnicyLokali")
        ' A new command object is created so that the conditions added for tbZasoby do not carry
        ' over into the second table.
        lObjSqlCommand = New CSqlCommand

        lObjSqlCommand.Command = "" & _
            "SELECT IdPlatnikLokalu, IdLokalu, IdPlatnika, IdWlasciciela, " & _
            "DataOd, DataDo, IdOsiedla, IdBudynku, IdNieruchomosci, IdTypuLokalu, " & _
            "IdTypuDokumentuCzynszowego, NazwaPlatnika, UlicaPlatnika, " & _
            "PocztaPlatnika, NazwaWlasciciela, UlicaWlasciciela, PocztaWlasciciela"
        lObjSqlCommand.From = "FROM V_PLATNICY_LOKALI"

        ' The payer/owner conditions go to this table only; tbZasoby is narrowed to the same payer
        ' or owner through the selection formula below.
        mvarFiltr.PlatnikWlasciciel.UpdateSqlCommand(lObjSqlCommand)

        ' Uses the same location and type sub-filters as tbZasoby, without Cecha.
        mvarFiltr.Lokal.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Budynek.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Osiedle.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.Nieruchomosc.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.TypDokumentu.UpdateSqlCommand(lObjSqlCommand)
        mvarFiltr.TypLokalu.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        ' Starts empty, so with no payer or owner chosen every row is shown. With only a payer
        ' whose Id is 5, the formula reads "{tbZasoby.IdLokalu} = {tbPlatnicyLokali.IdLokalu} AND
        ' {tbPlatnicyLokali.IdPlatnika} = 5". If an owner is also chosen, its link and Id test are
        ' appended with AND, so both must match.
        SelectionFormula = ""
        If mvarFiltr.PlatnikWlasciciel.Platnik.Is Then
            SelectionFormula = "{tbZasoby.IdLokalu} = {tbPlatnicyLokali.IdLokalu} AND {tbPlatnicyLokali.IdPlatnika} = " & mvarFiltr.PlatnikWlasciciel.Platnik.Item.Id
        End If
        If mvarFiltr.PlatnikWlasciciel.Wlasciciel.Is Then
            If SelectionFormula = "" Then
                SelectionFormula = "{tbZasoby.IdLokalu} = {tbPlatnicyLokali.IdLokalu} AND {tbPlatnicyLokali.IdWlasciciela} = " & mvarFiltr.PlatnikWlasciciel.Wlasciciel.Item.Id
            Else
                SelectionFormula = SelectionFormula & " AND {tbZasoby.IdLokalu} = {tbPlatnicyLokali.IdLokalu} AND {tbPlatnicyLokali.IdWlasciciela} = " & mvarFiltr.PlatnikWlasciciel.Wlasciciel.Item.Id
            End If
        End If

        ' Only the header/footer fields are registered; no title or criteria formula fields are
        ' added for this report.
        AddFormulaFields(eFieldsType.NaglowekStopka)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Powiadomienia"
        End Get
    End Property

    ' w zaleznosci od raportu zwroci wartosc true/false
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The criteria text comes from the same filter that shaped both commands.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

End Class
