''' <summary>
''' Wraps a CBaseFormularz as a report with no database queries. The constructor builds a data set
''' holding one table named after the report, with a single string column K001 and one empty row.
''' PrepareReportTables then hands the report to the formularz, which adds the formula fields; so
''' mvarFormularz must not be Nothing.
''' </summary>
Public Class CBaseReportFormularz
    Inherits CBaseReport

    Private mvarDataSet As DataSet = Nothing
    Protected mvarFormularz As CBaseFormularz = Nothing

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFormularz As CBaseFormularz)
        MyBase.New(lStrReportName)
        mvarDataSet = New DataSet(lStrReportName)
        mvarDataSet.Tables.Add(New DataTable(lStrReportName))
        mvarDataSet.Tables.Item(0).Columns.Add("K001", GetType(String))
        ' One empty row so the report has a single record; AcceptChanges then marks it as
        ' unchanged.
        mvarDataSet.Tables.Item(0).Rows.Add(mvarDataSet.Tables.Item(0).NewRow())
        mvarDataSet.AcceptChanges()
        mvarFormularz = lObjFormularz
    End Sub

    Protected Overrides Sub PrepareReportTables()
        mvarFormularz.CreateFormulaFields(Me)
    End Sub

    Protected Overrides ReadOnly Property ReportDataSet As DataSet
        Get
            Return mvarDataSet
        End Get
    End Property

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Formularz: " & mvarFormularz.Nazwa
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
