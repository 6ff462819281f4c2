''' <summary>
''' Lists entries of Typ -1 up to the filter's period whose amount is not fully paid, with each
''' entry's age in days as of the period's last date. The constructor stores the CFiltrRozrachunkiKs
''' and creates a CFiltrKonto bound to tbZapisy columns with an empty CKonto. PrepareReportTables
''' copies the filter's account into that CFiltrKonto just before applying it. Title and criteria
''' formula fields are added at the end.
''' </summary>
Public Class CReportRozrachunkiKsOkresy
    Inherits CBaseReport

    Private mvarFiltr As CFiltrRozrachunkiKs
    Private mvarFiltrKonto As CFiltrKonto

    Friend Sub New(lObjFiltr As CFiltrRozrachunkiKs)

        MyBase.New("RozrKsOkresy")

        mvarFiltrKonto = New CFiltrKonto(New CKonto(), "tbZapisy.IdKonta", "tbZapisy.IdPozycjiSlownika", "tbZapisy.NrKontaValue")

        mvarFiltr = lObjFiltr

    End Sub


    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand()
        Dim lStrWhere As String = ""
        ' The time part is dropped, so day counts are measured from midnight of the period's last
        ' day.
        Dim lDtmDate As Date = mvarFiltr.Okres.MaxDate.Date

        lObjTable = New CReportTable("tbMainTable")
        ' Dni is the number of days from TerminPlatnosci to @Data, and is positive for overdue
        ' items. For example, due on the 10th with @Data on the 31st gives 21. Kwota is the
        ' absolute value of KwotaWn - KwotaMa.
        lObjSqlCommand.Command = _
            "SELECT  tbZapisy.Id AS IdZapisu, DATEDIFF(day, tbRozrachunkiKs.TerminPlatnosci, @Data) AS Dni, " & _
            "ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) AS Kwota, " & _
            "ISNULL(tbZaplaty.KwotaZaplat, 0) AS KwotaZaplat"

        ' The derived table totals payments per IdRozrachunkuWn. The left join keeps unpaid
        ' entries, whose NULL total ISNULL turns into 0.
        lObjSqlCommand.From = _
            "FROM tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id " & _
            "LEFT OUTER JOIN " & _
            " (SELECT IdRozrachunkuWn, SUM(Kwota) AS KwotaZaplat FROM tbPozycjeRozrachunkowKs GROUP BY IdRozrachunkuWn) tbZaplaty" & _
            " ON tbRozrachunkiKs.Id = tbZaplaty.IdRozrachunkuWn"

        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Data", lDtmDate))

        lObjSqlCommand.WhereItems.Add("tbRozrachunkiKs.Typ = - 1")
        ' The period's RokMiesiac is inserted as a literal, so entries up to and including that
        ' period are included.
        lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac <= " & mvarFiltr.Okres.RokMiesiac)
        ' Drops fully settled entries. For example, Kwota 1000 with 400 paid leaves 600 and is
        ' kept, while 1000 paid leaves 0 and is dropped.
        lObjSqlCommand.WhereItems.Add("(ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa) - ISNULL(tbZaplaty.KwotaZaplat, 0) <> 0)")

        ' The account is copied at build time, so a change to the filter's account after
        ' construction still takes effect here. Is is set before UpdateSqlCommand reads it.
        mvarFiltrKonto.Konto = mvarFiltr.FiltrKonto.Konto
        mvarFiltrKonto.Is = True
        mvarFiltrKonto.UpdateSqlCommand(lObjSqlCommand)

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Należności"
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.Okres.ToText & vbNewLine & _
                   mvarFiltr.FiltrKonto.ToText
        End Get
    End Property


    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
