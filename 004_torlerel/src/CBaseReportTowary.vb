''' <summary>
''' Lists goods and services with their group, unit and VAT rate in one "tbTowary" report table,
''' optionally limited to the goods group passed to the constructor. Only header/footer and title
''' formula fields are added, and Kryteria stays empty.
''' </summary>
Public Class CBaseReportTowary
    Inherits CBaseReport
    Private mvarGrupaTowarow As CGrupaTowarow = Nothing

    Public Sub New(ByVal lStrReportName As String, Optional ByVal lObjGrupaTowarow As CGrupaTowarow = Nothing)
        MyBase.New(lStrReportName)
        mvarGrupaTowarow = lObjGrupaTowarow
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbTowary")

        ' Both goods tables have Sort and Nazwa columns, so each is aliased to keep the group and
        ' item values as separate result columns.
        lObjSqlCmd.Command = "SELECT tbTowary.Id, tbTowary.IdGrupyTowarow, tbGrupyTowarow.Sort AS SortGrupyTowarow," & _
            " tbGrupyTowarow.Nazwa AS NazwaGrupyTowarow, tbTowary.Sort AS SortTowaru, tbTowary.Nazwa AS NazwaTowaru, tbTowary.ObslugaMagazynu," & _
            " tbTowary.IdJm, tbJm.Nazwa AS NazwaJm, tbTowary.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka," & _
            " tbTowary.CenaNetto, tbTowary.CenaBrutto, tbTowary.Pkwiu, tbTowary.OpisDod"
        ' The inner joins drop any item whose group, VAT rate or unit row is missing.
        lObjSqlCmd.From = "FROM  tbTowary INNER JOIN tbGrupyTowarow ON tbTowary.IdGrupyTowarow = tbGrupyTowarow.Id INNER JOIN" & _
            " tbStawkiVat ON tbTowary.IdStawkiVat = tbStawkiVat.Id INNER JOIN tbJm ON tbTowary.IdJm = tbJm.Id"

        ' With no group given the query gets no WHERE condition and returns every joined item.
        If Not IsNothing(mvarGrupaTowarow) Then
            lObjSqlCmd.WhereItems.Add("tbGrupyTowarow.Id = " & mvarGrupaTowarow.Id)
        End If

        lObjTable.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Towary / usługi - lista"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = ""
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function


End Class
