''' <summary>
''' Builds the "BudynkiLista" report's single "tbBudynki" table. It lists every building with its
''' estate and property names and sort keys, address, handover date, plot, areas, premises count and
''' land-register number. Header/footer and title formula fields are added.
''' </summary>
Public Class CReportBudynkiLista
    Inherits CBaseReport

    Public Sub New()
        MyBase.New("BudynkiLista")
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbBudynki")

        lObjSqlCmd.Command = "SELECT tbBudynki.Id, tbBudynki.Nazwa, tbBudynki.Sort, tbBudynki.IdOsiedla, tbOsiedla.Sort AS SortOsiedla, tbOsiedla.Nazwa AS " & _
            "NazwaOsiedla, tbBudynki.IdNieruchomosci, tbNieruchomosci.Sort AS SortNieruchomosci, tbNieruchomosci.Nazwa AS NazwaNieruchomosci," & _
            " tbBudynki.Ulica, tbBudynki.Poczta, tbBudynki.DataOddania, tbBudynki.NrDzialki, tbBudynki.PowUzytkowa, tbBudynki.PowLokali," & _
            " tbBudynki.IloscLokali, tbBudynki.NrKw"

        ' The inner joins leave out buildings whose estate or property row is missing. No WHERE
        ' condition is added, so every building with both links appears.
        lObjSqlCmd.From = "FROM  tbBudynki INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id"

        lObjTable.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Budynki"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Empty criteria text, since this list takes no filter.
            Kryteria = ""
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
