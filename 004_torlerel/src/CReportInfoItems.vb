''' <summary>
''' Prints a list of message items from an in-memory collection, not from SQL. GetDataSet builds a
''' single tbMainTable with a running number, the type text and the description of each item, and
''' adds header, footer and title fields. The title is the text given to the constructor.
''' </summary>
Public Class CReportInfoItems
	Inherits CBaseReport

	Private mvarInfoListItems As Collection
	Private mvarTytul As String = ""

    Friend Sub New(lObjInfoListItems As Collection, lStrTytul As String)
		MyBase.New("InfoItems")
		mvarInfoListItems = lObjInfoListItems
		mvarTytul = lStrTytul
	End Sub

	Protected Overrides Sub PrepareReportTables()
		AddFormulaFields(eFieldsType.NaglowekStopka)
	End Sub

	Public Overrides Function GetDataSet() As DataSet
        Dim lObjDataSet As New DataSet

        lObjDataSet.DataSetName = "DS" & ReportName
        lObjDataSet.Namespace = "http://tempuri.org/" & XsdFileName

        Dim lObjDataTable As New DataTable("tbMainTable")

        lObjDataTable.Columns.Add("Id", GetType(Integer))
        lObjDataTable.Columns.Add("Typ", GetType(String))
        lObjDataTable.Columns.Add("Opis", GetType(String))

        Dim lObjDataRow As DataRow
        Dim lObjInfoListItem As CInfoListItem
        ' Ids run 1, 2, 3 in collection order. An empty collection gives a table with its columns
        ' but no rows.
        Dim i As Integer = 1
        ' Each element is read as CInfoListItem, so an element of another type fails the
        ' conversion.
        For Each lObjInfoListItem In mvarInfoListItems
            lObjDataRow = lObjDataTable.NewRow
            lObjDataRow.Item("Id") = i
            lObjDataRow.Item("Typ") = lObjInfoListItem.TypeAsText
            lObjDataRow.Item("Opis") = lObjInfoListItem.Opis
            lObjDataTable.Rows.Add(lObjDataRow)
            i = i + 1
        Next lObjInfoListItem
        ' Sets every added row to Unchanged before the table is handed to the report.
        lObjDataTable.AcceptChanges()

        lObjDataSet.Tables.Add(lObjDataTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)

        Return lObjDataSet
    End Function

    Protected Overrides ReadOnly Property Tytul As String
		Get
			Return mvarTytul
		End Get
	End Property

	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function


End Class
