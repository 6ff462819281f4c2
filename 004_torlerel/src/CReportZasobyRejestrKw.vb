' Builds a two-table dataset report: premises with a non-empty NrKw together with their estate,
' property and building, and the owners recorded for premises on a chosen date.
' PrepareReportTables adds tbZasoby and tbWlasciciele, each with the same optional estate,
' property, building and status filters passed as SQL parameters, followed by the area-name, title
' and header formula fields. Tytul appends the premises status name when that filter is set.
Option Explicit On

Imports System.Data.SqlClient

Public NotInheritable Class CReportZasobyRejestrKw
    Inherits CBaseReport

    ''' <summary>
    ''' Holds the filters and owner date; Nothing in Osiedle, Nieruchomosc, Budynek or StatusLokalu
    ''' means that filter is not applied.
    ''' </summary>
    Private mvarPrintZasobyRejestrKw As CPrintZasobyRejestrKw

    ''' <summary>
    ''' Friend, so only code in the same assembly can create this report.
    ''' </summary>
    Friend Sub New(ByVal lObjPrintZasobyRejestrKw As CPrintZasobyRejestrKw)
        MyBase.New("ZasobyRejestrKw")
        mvarPrintZasobyRejestrKw = lObjPrintZasobyRejestrKw
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lReportTable As CReportTable
        Dim lSqlCommand As CSqlCommand

        lSqlCommand = New CSqlCommand
        lReportTable = New CReportTable("tbZasoby")
        lSqlCommand.Command = "SELECT B.IdOsiedla, O.Sort AS SortOsiedla, O.Nazwa AS NazwaOsiedla, " & _
                              "L.IdBudynku, B.Sort AS SortBudynku, B.Nazwa AS NazwaBudynku, B.Ulica AS UlicaBudynku, " & _
                              "B.IdNieruchomosci, N.Sort AS SortNieruchomosci, N.Nazwa AS NazwaNieruchomosci, " & _
                              "L.Id AS IdLokalu, L.Sort AS SortLokalu, L.IdTypuLokalu, " & _
                              "L.NrLokalu, L.Powierzchnia, L.PowierzchniaDod, L.IloscOsob, L.IloscIzb, L.Udzial, L.Cecha, " & _
                              "L.PowierzchniaDod2, L.NrKw, L.DataKw"
        ' Inner joins leave out premises whose building, property or estate row is missing.
        lSqlCommand.From = "FROM  tbLokale AS L INNER JOIN " & _
                           "tbBudynki AS B ON L.IdBudynku = B.Id INNER JOIN " & _
                           "tbNieruchomosci AS N ON B.IdNieruchomosci = N.Id INNER JOIN " & _
                           "tbOsiedla AS O ON B.IdOsiedla = O.Id"
        ' Orders by the sort aliases from the SELECT list, with the premises number breaking ties.
        lSqlCommand.OrderBy = "ORDER BY SortOsiedla, SortBudynku, SortLokalu, L.NrLokalu"
        ' Rows with an empty NrKw are excluded, and so are rows with a NULL NrKw, because the
        ' comparison is not true for NULL.
        lSqlCommand.WhereItems.Add("L.NrKw <> ''")

        ' Each optional filter adds both a condition and a named parameter; the same names are
        ' reused in the owners command below, which is a separate CSqlCommand.
        If Not IsNothing(mvarPrintZasobyRejestrKw.Osiedle) Then
            lSqlCommand.WhereItems.Add("B.IdOsiedla = @IdOsiedla")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOsiedla", mvarPrintZasobyRejestrKw.Osiedle.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.Nieruchomosc) Then
            lSqlCommand.WhereItems.Add("B.IdNieruchomosci = @IdNieruchomosci")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdNieruchomosci", mvarPrintZasobyRejestrKw.Nieruchomosc.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.Budynek) Then
            lSqlCommand.WhereItems.Add("B.Id = @IdBudynku")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdBudynku", mvarPrintZasobyRejestrKw.Budynek.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.StatusLokalu) Then
            lSqlCommand.WhereItems.Add("L.IdStatusuLokalu = @IdStatusuLokalu")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdStatusuLokalu", mvarPrintZasobyRejestrKw.StatusLokalu.Id))
        End If

        lReportTable.SqlCommand = lSqlCommand
        Tables.Add(lReportTable)

        ' A new CSqlCommand is needed here, because reusing the first one would carry over its
        ' conditions and parameters.
        lReportTable = New CReportTable("tbWlasciciele")
        lSqlCommand = New CSqlCommand
        ' DISTINCT collapses identical owner rows of one premises, such as the same owner on two
        ' overlapping payer periods. These rows are not limited to premises with a NrKw, so they
        ' can include owners of premises absent from tbZasoby.
        lSqlCommand.Command = "SELECT DISTINCT PL.IdLokalu, PL.IdWlasciciela, PSL.Nazwa AS NazwaWlasciciela, " & _
                                            "PSL.Ulica AS UlicaWlasciciela, PSL.Poczta AS PocztaWlasciciela"
        ' LEFT OUTER JOIN keeps payer rows without a dictionary entry; their name and address
        ' columns come back NULL.
        lSqlCommand.From = "FROM  tbPlatnicyLokali AS PL INNER JOIN " & _
                           "tbLokale AS L ON PL.IdLokalu = L.Id INNER JOIN " & _
                           "tbBudynki AS B ON L.IdBudynku = B.Id LEFT OUTER JOIN " & _
                           "tbPozycjeSlownikow AS PSL ON PL.IdWlasciciela = PSL.Id"
        ' Both ends are inclusive, so a payer record whose DataDo equals DataWlasciciela still
        ' matches.
        lSqlCommand.WhereItems.Add("PL.DataOd <= @Data AND PL.DataDo >= @Data")
        lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Data", mvarPrintZasobyRejestrKw.DataWlasciciela))
        If Not IsNothing(mvarPrintZasobyRejestrKw.Osiedle) Then
            lSqlCommand.WhereItems.Add("B.IdOsiedla = @IdOsiedla")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOsiedla", mvarPrintZasobyRejestrKw.Osiedle.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.Nieruchomosc) Then
            lSqlCommand.WhereItems.Add("B.IdNieruchomosci = @IdNieruchomosci")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdNieruchomosci", mvarPrintZasobyRejestrKw.Nieruchomosc.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.Budynek) Then
            lSqlCommand.WhereItems.Add("B.Id = @IdBudynku")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdBudynku", mvarPrintZasobyRejestrKw.Budynek.Id))
        End If
        If Not IsNothing(mvarPrintZasobyRejestrKw.StatusLokalu) Then
            lSqlCommand.WhereItems.Add("L.IdStatusuLokalu = @IdStatusuLokalu")
            lSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdStatusuLokalu", mvarPrintZasobyRejestrKw.StatusLokalu.Id))
        End If

        lReportTable.SqlCommand = lSqlCommand
        Tables.Add(lReportTable)

        ' Configured names for the three area columns selected in tbZasoby.
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", ObjApp.Config.NazwaPowierzchni))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", ObjApp.Config.NazwaPowierzchniDod))
        FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", ObjApp.Config.NazwaPowierzchniDod2))

        AddFormulaFields(eFieldsType.Tytul)

        AddFormulaFields(eFieldsType.NaglowekStopka)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            ' With a status filter, the status name is appended; a status named X gives "Rejestr
            ' lokali z KW - X".
            If Not IsNothing(mvarPrintZasobyRejestrKw.StatusLokalu) Then
                Tytul = "Rejestr lokali z KW - " & mvarPrintZasobyRejestrKw.StatusLokalu.Nazwa
            Else
                Tytul = "Rejestr lokali z KW"
            End If
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        IsDataSetReport = True
    End Function

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Kryteria = ""
        End Get
    End Property
End Class
