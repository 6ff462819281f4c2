''' <summary>
''' Lists transfer-order packages together with their orders, one row per order, with the package
''' columns repeated on each row. When a package is passed in, only that package is shown and its
''' name becomes the title. Otherwise the filter shapes the WHERE clause and a fixed title is used.
''' The criteria text always comes from the filter, and license and version text fields are added
''' alongside the standard formula fields.
''' </summary>
Public Class CReportPaczPolPrzel
    Inherits CBaseReport

#Region "Private vars"

    Private mvarFiltr As CFiltrPaczkiPolecenPrzelewu
    ''' <summary>
    ''' Optional; when set, it switches the report into single-package mode and overrides the filter
    ''' for row selection.
    ''' </summary>
    Private mvarPaczka As CPaczkaPolecenPrzelewu = Nothing

#End Region

#Region "Public methods"

    Public Sub New(ByVal lObjFiltr As CFiltrPaczkiPolecenPrzelewu, _
                   Optional ByVal lObjPaczka As CPaczkaPolecenPrzelewu = Nothing)
        MyBase.New("PaczPolPrzel")

        Me.mvarFiltr = lObjFiltr
        Me.mvarPaczka = lObjPaczka
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        lObjSqlCommand.Command = "SELECT tbPaczkiPolecenPrzelewu.Id, tbPaczkiPolecenPrzelewu.Nazwa AS NazwaPaczki, " & _
                                 "tbPaczkiPolecenPrzelewu.Data AS DataPaczki, tbPaczkiPolecenPrzelewu.IdBanku, tbBanki.Nazwa AS NazwaBanku, " & _
                                 "tbPaczkiPolecenPrzelewu.Ilosc, tbPaczkiPolecenPrzelewu.Kwota, tbPaczkiPolecenPrzelewu.StatusWer, " & _
                                 "tbPaczkiPolecenPrzelewu.Status, tbPoleceniaPrzelewu.Id AS IdPP, tbPoleceniaPrzelewu.Nazwa AS NazwaPP, " & _
                                 "tbPoleceniaPrzelewu.SymbolEwidencji, tbPoleceniaPrzelewu.Typ AS TypPP, tbPoleceniaPrzelewu.Data AS DataPP, " & _
                                 "tbPoleceniaPrzelewu.DataPrzelewu, tbPoleceniaPrzelewu.Kwota AS KwotaPP, tbPoleceniaPrzelewu.KwotaVat AS KwotaVatPP, " & _
                                 "tbPoleceniaPrzelewu.KodKrajuZlec, tbPoleceniaPrzelewu.NrRachunkuZlec, tbPoleceniaPrzelewu.NazwaZlec, " & _
                                 "tbPoleceniaPrzelewu.AdresZlec, tbPoleceniaPrzelewu.KodKrajuBenef, tbPoleceniaPrzelewu.NrRachunkuBenef, " & _
                                 "tbPoleceniaPrzelewu.NazwaBenef, tbPoleceniaPrzelewu.AdresBenef, tbPoleceniaPrzelewu.TytulPlatnosci, " & _
                                 "tbPoleceniaPrzelewu.Waluta, tbPoleceniaPrzelewu.InfoDod"

        ' The INNER JOIN drops packages that have no orders. The LEFT JOIN to tbBanki keeps
        ' packages without a bank, leaving NazwaBanku NULL.
        lObjSqlCommand.From = "FROM  tbPaczkiPolecenPrzelewu INNER JOIN tbPoleceniaPrzelewu ON tbPaczkiPolecenPrzelewu.Id = tbPoleceniaPrzelewu.IdPaczki " & _
                              "LEFT OUTER JOIN tbBanki ON tbPaczkiPolecenPrzelewu.IdBanku = tbBanki.Id"

        If Not IsNothing(mvarPaczka) Then
            ' The package Id is written straight into the SQL text, and the filter is not applied
            ' at all in this branch.
            lObjSqlCommand.WhereItems.Add("tbPaczkiPolecenPrzelewu.Id = " & mvarPaczka.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)

        AddFormulaFields(eFieldsType.Tytul)
        ' The criteria field is added in both modes, even when the rows come from a single package
        ' rather than the filter.
        AddFormulaFields(eFieldsType.Kryteria)

        ' These two text fields are added only by this report among those here.
        AddTextField(eTextFieldsType.Licencja)
        AddTextField(eTextFieldsType.Wersja)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            If Not IsNothing(mvarPaczka) Then
                Return mvarPaczka.Nazwa
            Else
                Return "Polecenia przelewów"
            End If
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Read from the filter even in single-package mode, so mvarFiltr must not be Nothing.
            Return mvarFiltr.ToText
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region
End Class
