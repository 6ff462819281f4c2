''' <summary>
''' Builds the data behind reports on tbSprawy. PrepareReportTables defines two SQL-backed tables:
''' tbMainTable, with each tbSprawy row joined to its tbRejestrySpraw and tbPozycjeSlownikow
''' entries, and tbOsobySpraw, with the two tbUsers entries for each row. It then requests the
''' header/footer, title and criteria formula fields. The constructor stores the filter and an
''' optional CSprawa, and when a CSprawa is given both tables are narrowed to its Id. Kryteria
''' returns the filter's ToText, and subclasses fix the report name and may override Tytul.
''' </summary>
Public Class CBaseReportSprawy
    Inherits CBaseReport

    Private mvarFiltr As CFiltrSprawy
    Private mvarSprawa As CSprawa


    Public Sub New(ByVal lStrReportName As String, _
                    ByVal lObjFiltr As CFiltrSprawy, _
                    Optional ByVal lObjSprawa As CSprawa = Nothing)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
        mvarSprawa = lObjSprawa
    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lObjCommand As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbMainTable")
        ' DISTINCT removes the repeats that the LEFT OUTER JOIN to tbOsobySpraw creates when one
        ' tbSprawy row has several tbOsobySpraw rows. No tbOsobySpraw column is selected, so those
        ' repeats would be identical. The INNER JOIN drops rows whose IdKontrahenta has no
        ' tbPozycjeSlownikow match.
        lObjCommand.Command = "SELECT DISTINCT tbSprawy.Id, tbSprawy.IdRejestruSpraw, tbRejestrySpraw.Nazwa AS NazwaRejestruSpraw, tbRejestrySpraw.Sort AS SortRejestrSpraw, tbSprawy.Nr, tbSprawy.Data, tbSprawy.DataDokumentu, tbSprawy.NrSprawy, tbSprawy.Nazwa, tbSprawy.Tresc, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbSprawy.Opis, tbRejestrySpraw.Typ, tbSprawy.Status, tbSprawy.DataReakcji, tbSprawy.DataZamkniecia, tbSprawy.IdKontrahenta, tbSprawy.TrescZamkniecia, tbSprawy.TrescDekretacji"
        lObjCommand.From = "FROM tbSprawy INNER JOIN tbRejestrySpraw ON tbSprawy.IdRejestruSpraw = tbRejestrySpraw.Id INNER JOIN tbPozycjeSlownikow ON tbSprawy.IdKontrahenta = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbOsobySpraw ON tbSprawy.Id = tbOsobySpraw.IdSprawy"
        lObjCommand.OrderBy = "ORDER BY Data, IdRejestruSpraw, Nr"
        If Not IsNothing(mvarSprawa) Then
            lObjCommand.WhereItems.Add("tbSprawy.Id = @IdSprawy")
            lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSprawy", mvarSprawa.Id))
        End If
        ' The filter gets the command after the optional Id condition, so when a CSprawa is given,
        ' whatever the filter adds applies on top of the Id match.
        mvarFiltr.UpdateSqlCommand(lObjCommand)
        lObjTable.SqlCommand = lObjCommand
        Tables.Add(lObjTable)

        lObjTable = New CReportTable("tbOsobySpraw")
        lObjCommand = New CSqlCommand
        lObjCommand.Command = "SELECT tbOsobySpraw.Id, tbOsobySpraw.IdSprawy, tbOsobySpraw.IdZleceniodawcy, tbOsobySpraw.IdZleceniobiorcy, tbOsobySpraw.Termin, tbOsobySpraw.TrescDekretacji, tbOsobySpraw.TrescWykonania, tbUsers.NazwiskoIImie AS NazwiskoIImieZleceniodawcy, tbUsers.Stanowisko AS StanowiskoZleceniodawcy, tbUsers_1.NazwiskoIImie AS NazwiskoIImieZleceniobiorcy, tbUsers_1.Stanowisko AS StanowiskoZleceniobiorcy"
        lObjCommand.From = "FROM  tbOsobySpraw INNER JOIN tbUsers ON tbOsobySpraw.IdZleceniodawcy = tbUsers.Id INNER JOIN tbUsers AS tbUsers_1 ON tbOsobySpraw.IdZleceniobiorcy = tbUsers_1.Id"
        ' This command is never passed to the filter. With no CSprawa it has no WHERE clause and
        ' returns every tbOsobySpraw row.
        If Not IsNothing(mvarSprawa) Then
            lObjCommand.WhereItems.Add("IdSprawy = @IdSprawy")
            lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSprawy", mvarSprawa.Id))
        End If
        lObjTable.SqlCommand = lObjCommand
        Tables.Add(lObjTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

    End Sub


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Dziennik korespondencji"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
