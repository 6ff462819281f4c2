''' <summary>
''' Builds the chart of accounts report from a single query whose source depends on whether the
''' dictionary account filter is active. The filter then adds its own conditions before the query
''' becomes table tbPlanKont.
''' </summary>
Public Class CBaseReportPlanKont
    Inherits CBaseReport

    Private mvarFiltr As CFiltrPlanKont

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrPlanKont)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr

    End Sub
    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbPlanKont")
        ' Both branches return the same column list, so one report layout fits either source. The
        ' dictionary branch fills the address columns from tbPozycjeSlownikow and leaves the
        ' JPK_KR columns NULL, while the other branch does the opposite. The inner join drops
        ' V_KONTA_ALL rows that have no matching dictionary item.
        If mvarFiltr.FiltrKontoSl.Is Then
            lObjSqlCmd.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica AS Adres, tbPozycjeSlownikow.Poczta AS Poczta, tbPozycjeSlownikow.Miejscowosc, NULL AS JPK_KR_PD_S_12_1, NULL AS JPK_KR_PD_S_12_2, NULL AS JPK_KR_PD_S_12_3"
            lObjSqlCmd.From = " FROM V_KONTA_ALL INNER JOIN tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id "
            lObjSqlCmd.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
        Else
            lObjSqlCmd.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, NULL As IdPozycjiSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, tbKonta.NrKonta, tbKonta.Nazwa As NazwaKonta, NULL AS Adres, NULL AS Poczta, NULL As Miejscowosc, tbKonta.JPK_KR_PD_S_12_1, tbKonta.JPK_KR_PD_S_12_2, tbKonta.JPK_KR_PD_S_12_3"
            lObjSqlCmd.From = "FROM tbKonta "
            lObjSqlCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
        End If

        mvarFiltr.UpdateSqlCommand(lObjSqlCmd)

        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Plan kont"
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarFiltr.ToText
        End Get
    End Property
End Class
