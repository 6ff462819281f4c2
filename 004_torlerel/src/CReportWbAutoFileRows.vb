''' <summary>
''' Builds its report data in memory instead of from SQL. PrepareReportTables is empty, and
''' GetDataSet turns each CWbAutoFileRow of the given CBaseWbAuto into a row of tbMainTable, then
''' requests the header/footer, title and criteria formula fields. The caller-supplied title becomes
''' Tytul, and the source FileName becomes Kryteria.
''' </summary>
Public Class CReportWbAutoFileRows
    Inherits CBaseReport

    Private mvarWbAuto As CBaseWbAuto
    Private mvarTytul As String = ""


    Friend Sub New(ByVal lObjWbAuto As CBaseWbAuto, ByVal lStrTytul As String)
        MyBase.New("WbAutoFileRows")
        mvarWbAuto = lObjWbAuto
        mvarTytul = lStrTytul
    End Sub


    ''' <summary>
    ''' No SQL tables are defined here, because GetDataSet is overridden and builds the data itself.
    ''' </summary>
    Protected Overrides Sub PrepareReportTables()
    End Sub

    Public Overrides Function GetDataSet() As System.Data.DataSet
        Dim lDS As New DataSet
        Dim lDT As DataTable
        Dim lNewRow As DataRow
        Dim lObjFileRow As CWbAutoFileRow
        Dim lIntCount As Integer

        ' The dataset name and namespace are built from ReportName and XsdFileName, tying the
        ' in-memory data to the report's schema name.
        lDS.DataSetName = "DS" & ReportName
        lDS.Namespace = "http://tempuri.org/" & XsdFileName

        lDT = New DataTable("tbMainTable")
        lDT.Columns.Add("NrWiersza", GetType(System.Int32))
        lDT.Columns.Add("Typ", GetType(System.String))
        lDT.Columns.Add("Data", GetType(System.DateTime))
        lDT.Columns.Add("Kwota", GetType(System.Decimal))
        lDT.Columns.Add("Opis", GetType(System.String))
        lDT.Columns.Add("NazwaKontrahenta", GetType(System.String))
        lDT.Columns.Add("NrRachunkuGlownego", GetType(System.String))
        lDT.Columns.Add("NrRachunkuZrodlowego", GetType(System.String))
        lDT.Columns.Add("NrRachunkuDocelowego", GetType(System.String))

        lIntCount = 1

        For Each lObjFileRow In mvarWbAuto.FileRows

            lNewRow = lDT.NewRow

            lNewRow.Item("NrWiersza") = lObjFileRow.NrWiersza
            ' Wplata becomes "Wpłata", and every other type value becomes "Wypłata".
            If lObjFileRow.Typ = CWbAutoFileRow.eWbAutoFileRowTyp.Wplata Then
                lNewRow.Item("Typ") = "Wpłata"
            Else
                lNewRow.Item("Typ") = "Wypłata"
            End If
            ' The columns are typed, so assigning a value that cannot convert to DateTime or
            ' Decimal raises an error at this point.
            lNewRow.Item("Data") = lObjFileRow.Data
            lNewRow.Item("Kwota") = lObjFileRow.Kwota
            lNewRow.Item("Opis") = lObjFileRow.Opis
            lNewRow.Item("NazwaKontrahenta") = lObjFileRow.NazwaKontrahenta
            lNewRow.Item("NrRachunkuGlownego") = lObjFileRow.NrRachunkuGlownego
            lNewRow.Item("NrRachunkuZrodlowego") = lObjFileRow.NrRachunkuZrodlowego
            lNewRow.Item("NrRachunkuDocelowego") = lObjFileRow.NrRachunkuDocelowego

            lDT.Rows.Add(lNewRow)

            lIntCount = lIntCount + 1

        Next

        ' AcceptChanges marks the added rows as unchanged before the table joins the dataset.
        lDT.AcceptChanges()
        lDS.Tables.Add(lDT)

        ' With PrepareReportTables empty, the formula fields are requested here, after the data is
        ' built.
        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

        Return lDS

    End Function


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return mvarTytul
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return "Plik: " & mvarWbAuto.FileName
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
