''' <summary>
''' Builds the three dataset tables of a voting report. The first holds the votings, the second the
''' individual votes with their premises, building, estate and voter, and the third the extra
''' premises linked to each vote through tbLokaleGlosow. Every table is narrowed the same way: a
''' given voting, and optionally a single vote within it, takes precedence, and the filter is
''' applied only when no voting is given. Options in CPrintGlosowania further restrict the vote rows
''' and supply the Adres and Tekst formula fields. Title and criteria always return empty strings
''' here.
''' </summary>
Public Class CBaseReportGlosowanie
    Inherits CBaseReport

    Private mvarGlosowanie As CGlosowanie = Nothing
    Private mvarGlos As CGlos = Nothing
    Protected mvarPrintGlosowania As CPrintGlosowania = Nothing
    Protected mvarFiltr As CFiltrGlosowania = Nothing

    ''' <summary>
    ''' lObjPrintGlosowania must be supplied, because PrepareReportTables reads its options without
    ''' a Nothing check. The filter, the voting and the vote may each be Nothing.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrGlosowania, ByVal lObjGlosowanie As CGlosowanie, ByVal lObjPrintGlosowania As CPrintGlosowania, Optional ByVal lObjGlos As CGlos = Nothing)
        MyBase.new(lStrReportName)
        mvarGlosowanie = lObjGlosowanie
        mvarGlos = lObjGlos
        mvarPrintGlosowania = lObjPrintGlosowania
        mvarFiltr = lObjFiltr
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim Tbl As CReportTable
        Dim SqlCmd As CSqlCommand

        'tbGlosowania
        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbGlosowania")
        SqlCmd.Command = "SELECT Id, Nazwa, Opis, Data, DataOd, DataDo, Rodzaj, Sposob, Tresc, Elvonix, ZalFileName"
        SqlCmd.From = "FROM  tbGlosowania"
        SqlCmd.OrderBy = "ORDER BY Data, Nazwa"
        ' A chosen voting wins over the filter, and with neither set the table lists every voting.
        If Not IsNothing(mvarGlosowanie) Then
            SqlCmd.WhereItems.Add("tbGlosowania.Id = " & mvarGlosowanie.Id)
        Else
            If Not IsNothing(mvarFiltr) Then
                mvarFiltr.UpdateSqlCommand(SqlCmd)
            End If
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        'tbGlosy
        SqlCmd = New CSqlCommand
        Tbl = New CReportTable("tbGlosy")
        SqlCmd.Command = "SELECT tbGlosy.Id, tbGlosy.IdGlosowania, tbOsiedla.Id AS IdOsiedla, " &
                         "tbOsiedla.Sort AS SortOsiedla, tbOsiedla.Nazwa AS NazwaOsiedla, " &
                         "tbBudynki.Id AS IdBudynku, tbBudynki.Sort AS SortBudynku, " &
                         "tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Ulica AS UlicaBudynku, " &
                         "tbBudynki.Poczta AS PocztaBudynku, tbTypyLokali.Id AS IdTypuLokalu, " &
                         "tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.Id AS IdLokalu, " &
                         "tbLokale.Sort AS SortLokalu, tbLokale.NrLokalu, " &
                         "tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, " &
                         "tbLokale.PowierzchniaDod2, tbLokale.IloscOsob, " &
                         "tbGlosy.IdPozycjiSlownika, tbGlosy.Udzial, " &
                         "tbGlosy.Glos, tbGlosy.DataGodzina, tbGlosy.INet, " &
                         "tbGlosy.INetIp, tbGlosy.INetKlient, " &
                         "tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, " &
                         "tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, " &
                         "tbPozycjeSlownikow.Poczta"
        SqlCmd.From = "tbGlosy INNER JOIN tbLokale ON tbGlosy.IdLokalu = tbLokale.Id " &
                      "INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id " &
                      "INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id " &
                      "INNER JOIN tbPozycjeSlownikow ON tbGlosy.IdPozycjiSlownika = tbPozycjeSlownikow.Id " &
                      "INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id " &
                      "INNER JOIN tbGlosowania ON tbGlosy.IdGlosowania = tbGlosowania.Id"
        ' The voting narrows the votes to that voting, and a chosen vote narrows them further to
        ' one row. The vote is ignored when no voting is given.
        If Not IsNothing(mvarGlosowanie) Then
            SqlCmd.WhereItems.Add("IdGlosowania = " & mvarGlosowanie.Id)
            If Not IsNothing(mvarGlos) Then
                SqlCmd.WhereItems.Add("tbGlosy.Id= " & mvarGlos.Id)
            End If
        Else
            If Not IsNothing(mvarFiltr) Then
                mvarFiltr.UpdateSqlCommand(SqlCmd)
            End If
        End If
        ' BrakGlosu keeps only rows whose Glos is 0, on top of any voting or filter condition.
        If mvarPrintGlosowania.BrakGlosu = CApp.YesNo.Yes Then
            SqlCmd.WhereItems.Add("tbGlosy.Glos = 0")
        End If
        ' TylkoOdbiorcyWydrukow keeps only voters whose EmailSendOplaty equals the numeric value
        ' of CApp.YesNo.No, which is concatenated into the condition.
        If mvarPrintGlosowania.TylkoOdbiorcyWydrukow = CApp.YesNo.Yes Then
            SqlCmd.WhereItems.Add("tbPozycjeSlownikow.EmailSendOplaty = " & CApp.YesNo.No)
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        SqlCmd = New CSqlCommand
        ' This table repeats the voting, vote, filter and BrakGlosu narrowing of tbGlosy, but not
        ' TylkoOdbiorcyWydrukow. Its rows are keyed by IdGlosu, which equals tbGlosy.Id.
        Tbl = New CReportTable("tbLokaleGlosow")
        SqlCmd.Command = "SELECT tbGlosy.Id AS IdGlosu, tbGlosy.IdGlosowania, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbBudynki.Ulica AS UlicaBudynku, tbLokale.NrLokalu"
        SqlCmd.From = "FROM tbGlosowania INNER JOIN tbGlosy ON tbGlosy.IdGlosowania = tbGlosowania.Id INNER JOIN tbLokaleGlosow ON tbLokaleGlosow.IdGlosu = tbGlosy.Id INNER JOIN tbLokale ON tbLokaleGlosow.IdLokalu = tbLokale.Id INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id"
        If Not IsNothing(mvarGlosowanie) Then
            SqlCmd.WhereItems.Add("tbGlosy.IdGlosowania = " & mvarGlosowanie.Id)
            If Not IsNothing(mvarGlos) Then
                SqlCmd.WhereItems.Add("tbGlosy.Id= " & mvarGlos.Id)
            End If
        Else
            If Not IsNothing(mvarFiltr) Then
                mvarFiltr.UpdateSqlCommand(SqlCmd)
            End If
        End If
        If mvarPrintGlosowania.BrakGlosu = CApp.YesNo.Yes Then
            SqlCmd.WhereItems.Add("tbGlosy.Glos = 0")
        End If
        Tbl.SqlCommand = SqlCmd
        Tables.Add(Tbl)

        ' Adres is taken from the print options and passed as a Decimal field.
        FormulaFields.Add(New CReportFormulaField("Adres", mvarPrintGlosowania.Adres, CReportFormulaField.FieldType.Decimal))
        ' A missing text template yields an empty Tekst field instead of no field at all.
        If Not IsNothing(mvarPrintGlosowania.Tekst) Then
            FormulaFields.Add(New CReportFormulaField("Tekst", mvarPrintGlosowania.Tekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tekst", ""))
        End If

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Nip)
        AddFormulaFields(CBaseReport.eFieldsType.Miejscowosc)
        AddFormulaFields(CBaseReport.eFieldsType.UserName)

        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            ' The title stays empty for every voting report, even though the Tytul formula field
            ' is still added.
            Return ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
