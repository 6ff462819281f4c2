''' <summary>
''' Builds the "SkladnikiLista" report's single "tbSkladniki" table. It lists components with their
''' set, unit and VAT rate names, net and gross prices and sort keys. Header/footer and title
''' formula fields are added.
''' </summary>
Public Class CReportSkladnikiLista
    Inherits CBaseReport

    Public Sub New()
        MyBase.New("SkladnikiLista")
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbSkladniki")

        ' Several joined tables share Nazwa and Sort columns, so the non-component ones are
        ' aliased.
        lObjSqlCmd.Command = "SELECT tbSkladniki.Id, tbSkladniki.Nazwa, tbZestawySkladnikow.Nazwa AS NazwaZestawu, tbJm.Nazwa AS NazwaJm, tbStawkiVat.Nazwa AS" & _
            " NazwaStawkiVat, tbSkladniki.CenaNetto, tbSkladniki.CenaBrutto, tbSkladniki.Sort, tbSkladniki.IdZestawuSkladnikow, tbZestawySkladnikow.Sort AS SortZestawuSkladnikow"
        ' The inner joins drop components that lack a set, unit or VAT rate row. With no WHERE
        ' condition every other component is listed.
        lObjSqlCmd.From = "FROM  tbSkladniki INNER JOIN tbZestawySkladnikow ON tbSkladniki.IdZestawuSkladnikow = tbZestawySkladnikow.Id INNER JOIN" & _
            " tbJm ON tbSkladniki.IdJm = tbJm.Id INNER JOIN tbStawkiVat ON tbSkladniki.IdStawkiVat = tbStawkiVat.Id"

        lObjTable.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Składniki"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' No filter is used, so the criteria text is empty.
            Kryteria = ""
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function


End Class
