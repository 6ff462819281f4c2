' Builds a one-table report of contracts with their register and contractor details, ordered by
' register, contract date and number. A single contract can be chosen in the constructor. The
' filter always adds its own conditions and supplies the criteria text.
Imports ksiegaCore
Imports PvSqlMigrationHelpers

Public Class CBaseReportUmowy

    Inherits CBaseReport


    Private mvarFiltr As CFiltrUmowy
    Private mvarUmowa As CUmowa

    ''' <summary>
    ''' The contract is optional. Without it, the rows are chosen by the filter alone.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrUmowy, Optional ByVal lObjUmowa As CUmowa = Nothing)
        MyBase.New(lStrReportName)

        mvarFiltr = lObjFiltr
        mvarUmowa = lObjUmowa
    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjReportTable As CReportTable
        Dim lCommand As New CSqlCommand

        lObjReportTable = New CReportTable("tbMainTable")
        lCommand.Command = "SELECT tbUmowy.Id, tbUmowy.Nazwa, tbUmowy.IdRejestruUmow," & _
                            " tbRejestryUmow.Nazwa AS NazwaRejestruUmow, tbRejestryUmow.Sort AS SortRejestruUmow, tbRejestryUmow.Symbol, tbRejestryUmow.Kontekst," & _
                            " tbUmowy.Data, tbUmowy.DataUmowy, tbUmowy.Nr, tbUmowy.NrUmowy, tbUmowy.Tresc, tbUmowy.IdKontrahenta," & _
                            " tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.Ulica AS UlicaKontrahenta, tbPozycjeSlownikow.Poczta AS PocztaKontrahenta"
        ' Both joins are INNER, so a contract lacking its register or its contractor record is
        ' left out.
        lCommand.From = "FROM  tbUmowy INNER JOIN" & _
                        " tbRejestryUmow ON tbUmowy.IdRejestruUmow = tbRejestryUmow.Id INNER JOIN" & _
                        " tbPozycjeSlownikow ON tbUmowy.IdKontrahenta = tbPozycjeSlownikow.Id"
        lCommand.OrderBy = "ORDER BY tbUmowy.IdRejestruUmow, tbUmowy.DataUmowy, tbUmowy.Nr"
        ' Pins the result to one contract Id. The filter's conditions are still added afterwards.
        If Not IsNothing(mvarUmowa) Then
            lCommand.WhereItems.Add("tbUmowy.Id = " & mvarUmowa.Id)
        End If

        ' Must run after the optional Id condition, so the filter extends the same command rather
        ' than a fresh one.
        mvarFiltr.UpdateSqlCommand(lCommand)

        lObjReportTable.SqlCommand = lCommand
        Tables.Add(lObjReportTable)


        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Rejestr umów"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = mvarFiltr.ToText()
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
