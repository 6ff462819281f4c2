''' <summary>
''' Base for the tbUsterki reports. PrepareReportTables builds one SQL-backed table, tbUsterki,
''' joining each row to tbTypyUsterek, tbBudynki, tbPozycjeSlownikow and, optionally, tbLokale with
''' tbTypyLokali. It then requests the header/footer, title and criteria formula fields. A given
''' CUsterka narrows the table to that Id; otherwise the stored filter shapes the query.
''' CReportUsterkiLst passes only a filter, while CReportUsterkaZglZl passes one CUsterka.
''' </summary>
Public MustInherit Class CBaseReportUsterki
    Inherits CBaseReport

    Private mvarFiltr As CFiltrUsterki
    Private mvarUsterka As CUsterka


    Public Sub New(ByVal lStrReportName As String, _
                    ByVal lObjFiltr As CFiltrUsterki, _
                    Optional ByVal lObjUsterka As CUsterka = Nothing)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
        mvarUsterka = lObjUsterka
    End Sub


    Protected Overrides Sub PrepareReportTables()
        Dim lObjCommand As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbUsterki")
        lObjCommand.Command = "SELECT tbUsterki.Id AS IdUsterki, tbUsterki.IdTypuUsterki, tbTypyUsterek.Nazwa AS NazwaTypuUsterki, tbTypyUsterek.Sort AS SortTypuUsterki, tbUsterki.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbBudynki.Sort AS SortBudynku, tbUsterki.IdLokalu, tbLokale.IdTypuLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.NrLokalu, tbLokale.Sort AS SortLokalu, tbUsterki.NrDokumentu, tbUsterki.DataZgl, tbUsterki.OsobaZgl, tbUsterki.OpisZgl, tbUsterki.DataUsun, tbUsterki.OpisUsun, tbUsterki.IdWykonawcy, tbPozycjeSlownikow.Nazwa AS NazwaWykonawcy, tbUsterki.Lokalizacja, tbUsterki.Status, tbUsterki.IloscGodzin"
        ' The ON clauses are nested. tbUsterki, tbTypyUsterek and tbBudynki are inner-joined first
        ' and then matched to tbPozycjeSlownikow by IdWykonawcy, so rows without a match are
        ' dropped. tbLokale joined to tbTypyLokali is attached by LEFT OUTER JOIN, so a row with
        ' no IdLokalu match stays, with null tbLokale and tbTypyLokali columns.
        lObjCommand.From = "FROM tbPozycjeSlownikow INNER JOIN tbUsterki INNER JOIN tbTypyUsterek ON tbUsterki.IdTypuUsterki = tbTypyUsterek.Id INNER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id ON tbPozycjeSlownikow.Id = tbUsterki.IdWykonawcy LEFT OUTER JOIN tbTypyLokali INNER JOIN tbLokale ON tbTypyLokali.Id = tbLokale.IdTypuLokalu ON tbUsterki.IdLokalu = tbLokale.Id"
        ' A given CUsterka replaces the filter rather than adding to it.
        If Not IsNothing(mvarUsterka) Then
            lObjCommand.WhereItems.Add("tbUsterki.Id = @IdUsterki")
            lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdUsterki", mvarUsterka.Id))
        Else
            mvarFiltr.UpdateSqlCommand(lObjCommand)
        End If
        lObjTable.SqlCommand = lObjCommand
        Tables.Add(lObjTable)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

    End Sub


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Usterki"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class


Public Class CReportUsterkiLst
    Inherits CBaseReportUsterki

    Public Sub New(ByVal lObjFiltr As CFiltrUsterki)
        MyBase.New("UsterkiLst", lObjFiltr)
    End Sub

End Class

Public Class CReportUsterkaZglZl
    Inherits CBaseReportUsterki

    Public Sub New(ByVal lObjUsterka As CUsterka)
        ' Kryteria calls mvarFiltr.ToText, so a CFiltrUsterki built from Now is stored. Its
        ' conditions are not applied, because a CUsterka is given.
        MyBase.New("UsterkaZglZl", New CFiltrUsterki(Now), lObjUsterka)
    End Sub

End Class
