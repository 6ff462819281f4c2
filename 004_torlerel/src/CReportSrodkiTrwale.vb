''' <summary>
''' Base for fixed-asset reports that select one asset, the filter's assets, or every asset when
''' neither is given.
''' </summary>
Public Class CBaseReportSrodkiTrwale
    Inherits CBaseReport

#Region "Private vars"

    ''' <summary>
    ''' Set only by the constructor. When it is not Nothing, PrepareReportTables limits the query to
    ''' this asset's Id and skips the filter entirely.
    ''' </summary>
    Protected mvarSrodekTrwaly As CSrodekTrwaly = Nothing
    ''' <summary>
    ''' Used twice: once to add row conditions, but only when no asset is set, and once as the
    ''' source of the criteria text. A Nothing filter with no asset gives every qualifying asset and
    ''' an empty criteria text.
    ''' </summary>
    Protected mvarFiltr As CFiltrSrodkiTrwale = Nothing

#End Region

#Region "Public methods"

    ''' <summary>
    ''' The report name picks the layout. A given asset overrides the filter.
    ''' </summary>
    Public Sub New(ByVal lReportName As String, ByVal lFiltr As CFiltrSrodkiTrwale, Optional ByVal lSrodekTrwaly As CSrodekTrwaly = Nothing)
        ' The report name goes to the base constructor before either field is assigned. The base
        ' therefore sees only the name, not the asset or the filter.
        MyBase.New(lReportName)

        ' Neither argument is validated. Any mix of Nothing and non-Nothing is accepted, and the
        ' choice between them is made later in PrepareReportTables.
        Me.mvarSrodekTrwaly = lSrodekTrwaly
        Me.mvarFiltr = lFiltr
    End Sub

#End Region

#Region "Protected methods"

    ''' <summary>
    ''' Builds one table named tbMainTable with one row per asset, then registers the formula field
    ''' groups. Select and From are fixed. Only the WHERE part depends on which of the two fields is
    ''' set.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand
        ' The table is created under a fixed name. Tables.Add at the end puts it in the inherited
        ' Tables collection.
        lObjTable = New CReportTable("tbMainTable")

        ' Nazwa, Sort and Rola exist in several joined tables, so each is aliased per table, for
        ' example SNST.Nazwa AS NazwaSposobuNabycia. Every KWOTY column is a per-asset sum over
        ' tbDokumentyST: two document rows with WrPocz 1000 and 500 give WrPocz 1500 for that
        ' asset. Note that WrAmortPod is exposed as WrAmorPod and WrAmortRach as WrAmorRach.
        lObjSqlCommand.Command = "SELECT " & _
                                 "ST.Id, " & _
                                 "ST.Nazwa, " & _
                                 "ST.Opis, " & _
                                 "ST.DataNabycia, " & _
                                 "ST.IdSposobuNabycia, " & _
                                 "SNST.Sort AS SortSposobuNabycia, " & _
                                 "SNST.Nazwa AS NazwaSposobuNabycia, " & _
                                 "SNST.Rola AS RolaSposobuNabycia, " & _
                                 "ST.NrDokNabycia, " & _
                                 "ST.DataPrzDoUzytk, " & _
                                 "ST.NrDokumentuOT, " & _
                                 "ST.NrInwentarzowy, " & _
                                 "ST.SymbolKST, " & _
                                 "ST.ZmianaKST, " & _
                                 "ST.Rodzaj,ST.NrFabryczny, " & _
                                 "ST.IdDostawcy, " & _
                                 "PS.Nazwa AS NazwaDostawcy, " & _
                                 "PS.Ulica AS UlicaDostawcy, " & _
                                 "PS.Poczta AS PocztaDostawcy, " & _
                                 "GST.Id AS IdGrupy, " & _
                                 "GST.Sort AS SortGrupy, " & _
                                 "GST.Nazwa AS NazwaGrupy, " & _
                                 "ST.IdPodgrupyST AS IdPodgrupy, " & _
                                 "PGST.Sort AS SortPodgrupy, " & _
                                 "PGST.Nazwa AS NazwaPodgrupy, " & _
                                 "ST.IdMetodyAmortyzacji, " & _
                                 "MAST.Sort AS SortMetodyAmortyzacji, " & _
                                 "MAST.Nazwa AS NazwaMetodyAmortyzacji, " & _
                                 "MAST.Rola AS RolaMetodyAmortyzacji, " & _
                                 "ST.Czestotliwosc, " & _
                                 "ST.DataRozpAmort, " & _
                                 "ST.Aktywny, " & _
                                 "ST.StawkaKSTPodProc, " & _
                                 "ST.StawkaKSTPodKwota, " & _
                                 "ST.StawkaWsp, " & _
                                 "ST.StawkaPodProc, " & _
                                 "ST.StawkaPodKwota, " & _
                                 "ST.StawkaRachProc, " & _
                                 "ST.StawkaRachKwota, " & _
                                 "ST.AmortPodIRach, " & _
                                 "ST.AmortGenerujNKUP, " & _
                                 "ST.Likwidacja, " & _
                                 "ST.IdSchematuKs, " & _
                                 "SKS.Nazwa AS NazwaSchematuKS, " & _
                                 "KWOTY.WrAmorPod, " & _
                                 "KWOTY.WrAmortPodWrAkt, " & _
                                 "KWOTY.WrAmorRach, " & _
                                 "KWOTY.WrAmortRachWrAkt, " & _
                                 "KWOTY.WrLikwidacji, " & _
                                 "KWOTY.WrPocz, " & _
                                 "KWOTY.WrPoczPod, " & _
                                 "KWOTY.WrPoczPodWrAkt, " & _
                                 "KWOTY.WrPoczRach, " & _
                                 "KWOTY.WrPoczRachWrAkt, " & _
                                 "KWOTY.WrPod_Art_15_Ust_5_CIT, " & _
                                 "KWOTY.WrRach_Art_31_Ust_3_UoR"

        ' Every join except the schema join is inner. An asset is listed only if it has an
        ' acquisition method, a depreciation method, a supplier dictionary position, a subgroup
        ' with a group, and at least one row in tbDokumentyST. NazwaSchematuKS is null when there
        ' is no schema.
        lObjSqlCommand.From = "FROM tbSrodkiTrwale ST " & _
                              "INNER JOIN tbSposobyNabyciaST SNST ON ST.IdSposobuNabycia = SNST.Id " & _
                              "INNER JOIN tbMetodyAmortyzacjiST MAST ON ST.IdMetodyAmortyzacji = MAST.Id " & _
                              "INNER JOIN tbPozycjeSlownikow PS ON ST.IdDostawcy = PS.Id " & _
                              "INNER JOIN tbPodgrupyST PGST ON ST.IdPodgrupyST = PGST.Id " & _
                              "INNER JOIN tbGrupyST GST ON PGST.IdGrupyST = GST.Id " & _
                              "LEFT JOIN tbSchematyKsST SKS ON ST.IdSchematuKs = SKS.Id " & _
                              "INNER JOIN (SELECT " & _
                              "DST.IdSrodkaTrwalego, " & _
                              "SUM(DST.WrAmortPod) AS WrAmorPod, " & _
                              "SUM(DST.WrAmortRach) AS WrAmorRach, " & _
                              "SUM(DST.WrAmortPodWrAkt) AS WrAmortPodWrAkt, " & _
                              "SUM(DST.WrAmortRachWrAkt) AS WrAmortRachWrAkt, " & _
                              "SUM(DST.WrLikwidacji) AS WrLikwidacji, " & _
                              "SUM(DST.WrPocz) AS WrPocz, " & _
                              "SUM(DST.WrPoczPod) AS WrPoczPod, " & _
                              "SUM(DST.WrPoczRach) AS WrPoczRach, " & _
                              "SUM(DST.WrPoczPodWrAkt) AS WrPoczPodWrAkt, " & _
                              "SUM(DST.WrPoczRachWrAkt) AS WrPoczRachWrAkt, " & _
                              "SUM(DST.WrPod_Art_15_Ust_5_CIT) AS WrPod_Art_15_Ust_5_CIT, " & _
                              "SUM(DST.WrRach_Art_31_Ust_3_UoR) AS WrRach_Art_31_Ust_3_UoR " & _
                              "FROM tbDokumentyST DST " & _
                              "GROUP BY DST.IdSrodkaTrwalego) KWOTY ON ST.Id = KWOTY.IdSrodkaTrwalego"

        ' A single asset wins over the filter. With neither, no condition is added and every
        ' qualifying asset is listed.
        If Not IsNothing(mvarSrodekTrwaly) Then
            ' The Id is bound as the @Id parameter rather than written into the SQL text. The
            ' condition uses the ST alias defined in From.
            lObjSqlCommand.WhereItems.Add("ST.Id = @Id")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", mvarSrodekTrwaly.Id))
        ElseIf Not IsNothing(mvarFiltr) Then
            ' The filter changes the same command object in place after Select and From are set.
            ' Any conditions it adds can therefore use the aliases ST, SNST, MAST, PS, PGST, GST,
            ' SKS and KWOTY.
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        ' The command is attached only after its WHERE items and parameters are complete. The
        ' table then carries the finished query into Tables.
        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        ' The header/footer fields are added after the table. The title and criteria groups follow
        ' in that order.
        AddFormulaFields(eFieldsType.NaglowekStopka)

        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    ''' <summary>
    ''' The title is the same for every selection, whether it is one asset, a filtered set or all
    ''' assets.
    ''' </summary>
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Środki trwałe"
        End Get
    End Property

    ''' <summary>
    ''' If both an asset and a filter were passed to the base constructor, this still returns the
    ''' filter's text, even though the rows were limited to that single asset.
    ''' </summary>
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Criteria are empty when there is no filter, which includes the single-asset
            ' constructor.
            If Not IsNothing(mvarFiltr) Then
                Return mvarFiltr.ToText
            End If
            ' An empty string, not Nothing, is returned, so callers always receive a string.
            Return ""
        End Get
    End Property

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Returns True unconditionally. The list subclass does not override it, so it reports True as
    ''' well.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region
End Class
''' <summary>
''' Fixed-asset list layout, built either from a filter or for one asset.
''' </summary>
Public Class CReportSrodkiTrwaleLst
    Inherits CBaseReportSrodkiTrwale

#Region "Public methods"

    ''' <summary>
    ''' Rows follow the filter. If the filter is Nothing, no condition is added and every asset that
    ''' passes the inner joins is listed, with empty criteria.
    ''' </summary>
    Public Sub New(ByVal lFiltr As CFiltrSrodkiTrwale)
        MyBase.New("SrodkiTrwaleLst", lFiltr)
    End Sub

    ''' <summary>
    ''' The filter is Nothing here, so the criteria text is empty.
    ''' </summary>
    Public Sub New(ByVal lSrodekTrwaly As CSrodekTrwaly)
        ' Uses the same report name as the filter constructor, so both produce the same list
        ' layout. Only the row selection and the criteria text differ.
        MyBase.New("SrodkiTrwaleLst", Nothing, lSrodekTrwaly)
    End Sub

#End Region
End Class
