''' <summary>
''' Declares two report classes that take a CFiltrRozrachunkiKs and pass it, with their own report
''' name, to CBaseReportRozrachunkiKs. CReportRozrachunkiKsKr also appends a table of per-account
''' KwotaWn totals after the inherited tables.
''' </summary>
Public Class CReportRozrachunkiKs
    Inherits CBaseReportRozrachunkiKs



    Public Sub New(lObjFiltr As CFiltrRozrachunkiKs)

        MyBase.New("RozrKs", lObjFiltr)

    End Sub


End Class

Public Class CReportRozrachunkiKsKr
    Inherits CBaseReportRozrachunkiKs


    Public Sub New(lObjFiltr As CFiltrRozrachunkiKs)

        MyBase.New("RozrKsKr", lObjFiltr)

    End Sub


    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand()


        ' The base tables are built first, so tbZapisyWn is added after them in Me.Tables.
        MyBase.PrepareReportTables()

        lObjTable = New CReportTable("tbZapisyWn")
        lObjSqlCommand.Command = "SELECT NrKontaValue, SUM(KwotaWn) AS KwotaWn"
        lObjSqlCommand.From = "FROM  tbZapisy"
        lObjSqlCommand.GroupBy = "GROUP BY NrKontaValue"
        lObjSqlCommand.OrderBy = "NrKontaValue"
        ' Limits rows to the filter's period, passed as a parameter.
        lObjSqlCommand.WhereItems.Add("IdOkresu = @IdOkresu")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOkresu", mvarFiltr.Okres.Id))
        ' The prefix length is the length of the filter account's NrKontaValue, so every account
        ' starting with it is included. For example, value 201 gives Left(NrKontaValue,3) =
        ' @NrKontaValue, which matches 20101.
        lObjSqlCommand.WhereItems.Add("Left(NrKontaValue," & Len(mvarFiltr.FiltrKonto.Konto.NrKontaValue) & ") = @NrKontaValue")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarFiltr.FiltrKonto.Konto.NrKontaValue))
        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

    End Sub

End Class
