''' <summary>
''' Produces a summary of rent-document lines grouped by component and unit of measure, with net,
''' VAT and gross amounts summed over the documents that pass the document filter.
''' PrepareReportTables registers one aggregated table and the standard formula fields, and Kryteria
''' prints the filter description.
''' </summary>
Public Class CReportDokCzSkl
    Inherits CBaseReport

    Private mvarFiltr As CFiltrDokumentyCzynszowe

    Public Sub New(lObjFiltr As CFiltrDokumentyCzynszowe)
        MyBase.New("DokCzSkl")

        mvarFiltr = lObjFiltr
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand

        lObjTable = New CReportTable("tbPozycje")

        lObjSqlCommand.Command = "SELECT PD.IdSkladnika, SKL.Sort AS SortSkladnika, SKL.Nazwa AS NazwaSkladnika, SKL.IdZestawuSkladnikow AS IdZestawuSkladnikow, ZESTSKL.Sort AS SortZestawuSkladnikow, ZESTSKL.Nazwa AS NazwaZestawuSkladnikow, PD.IdJm, JM.Nazwa AS NazwaJm, SUM(PD.WrNetto) AS WrNetto, SUM(PD.WrVat) AS WrVat, SUM(PD.WrBrutto) AS WrBrutto"

        ' PD and its lookups are inner-joined together and then left-joined to DC. Documents
        ' without a complete line therefore fall into one group whose component and unit columns
        ' are null and whose sums are null.
        lObjSqlCommand.From = "FROM  tbOkresy AS OKR INNER JOIN tbDokumentyCzynszowe AS DC ON OKR.Id = DC.IdOkresu INNER JOIN tbTypyDokumentowCzynszowych TDC ON DC.IdTypuDokumentu = TDC.Id  INNER JOIN tbLokale AS LOK ON DC.IdLokalu = LOK.Id INNER JOIN tbBudynki AS BUD ON LOK.IdBudynku = BUD.Id INNER JOIN tbPozycjeSlownikow AS PLAT ON DC.IdPlatnika = PLAT.Id INNER JOIN tbPozycjeSlownikow AS WL ON DC.IdWlasciciela = WL.Id LEFT OUTER JOIN tbPozycjeDokumentowCzynszowych AS PD INNER JOIN tbSkladniki AS SKL ON PD.IdSkladnika = SKL.Id INNER JOIN tbZestawySkladnikow AS ZESTSKL ON SKL.IdZestawuSkladnikow = ZESTSKL.Id INNER JOIN tbJm AS JM ON PD.IdJm = JM.Id INNER JOIN tbStawkiVat AS STVAT ON PD.IdStawkiVat = STVAT.Id ON DC.Id = PD.IdDokumentuCzynszowego"

        ' IdJm is part of the key, so a component billed in two units yields two rows; no ORDER BY
        ' is set here.
        lObjSqlCommand.GroupBy = "GROUP BY PD.IdSkladnika, SKL.Sort, SKL.Nazwa, SKL.IdZestawuSkladnikow, ZESTSKL.Sort, ZESTSKL.Nazwa, PD.IdJm, JM.Nazwa"

        ' Only the document filter is used; this report takes no component filter.
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokumenty czynszowe - zestawienie składników"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property


    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
