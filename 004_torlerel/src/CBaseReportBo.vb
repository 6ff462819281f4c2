' Builds the data tables for a report driven by a CFiltrBo. PrepareReportTables picks one of two
' account queries according to the filter's dictionary-account flag. Each query left-joins three
' turnover sets: amounts for the first month of the range, amounts for the last month, and sums
' over the whole range. The filter then adds the parameters and WHERE items these queries need. A
' second, unfiltered account table follows, and the title and criteria texts are also read from
' the same filter instance.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports torlerel.DataAccess

Public Class CBaseReportBo
    Inherits torlerel.CBaseReport

    ''' <summary>
    ''' Set only by the constructor and read by every query and text below, so it must not be
    ''' Nothing before PrepareReportTables or the properties run.
    ''' </summary>
    Private mvarFiltr As CFiltrBo

    Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrBo)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
    End Sub

    Protected Overrides Sub PrepareReportTables()
        ' Prepare data about Trial Balance
        Dim lObjSqlCommand As CSqlCommand = New DataAccess.CSqlCommand
        Dim lObjReportTable As CReportTable

        lObjReportTable = New CReportTable("tbObrotySalda")
        ' The dictionary branch queries V_KONTA_ALL, which matches the filter's Analityczne WHERE
        ' item that names V_KONTA_ALL. The filter's RodzajKont setter clears this flag for
        ' Syntetyczne, whose WHERE item names tbKonta instead.
        If mvarFiltr.FiltrKontoSl.Is Then
            ' ISNULL turns missing turnover into 0, so an account with no movements in a set still
            ' yields a row with zero amounts rather than NULLs.
            lObjSqlCommand.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.IdParent, V_KONTA_ALL.NrKontaValue, " & _
                                     "V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, " & _
                                     "ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, ISNULL(v_nar.KwotaWn, 0) AS " & _
                                     "NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
            ' Every join matches on both Id and IdPozycjiSlownika, so each dictionary position of
            ' an account gets its own amounts. v_nar sums months from @RokMiesiacOd to
            ' @RokMiesiacDo inclusive, and the other two take single months.
            lObjSqlCommand.From = " FROM V_KONTA_ALL LEFT OUTER JOIN " & _
                                  "(SELECT Id, IdPozycjiSlownika, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa FROM v_obroty_all_sl WHERE " & _
                                  "RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo GROUP BY Id, IdPozycjiSlownika) v_nar ON " & _
                                  "V_KONTA_ALL.Id = v_nar.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_nar.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                  " " & _
                                  "(SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacDo) v_biezace ON " & _
                                  "V_KONTA_ALL.Id = v_biezace.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_biezace.IdPozycjiSlownika LEFT OUTER JOIN " & _
                                  " " & _
                                  "(SELECT Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_sl WHERE RokMiesiac = @RokMiesiacOd) v_bo ON " & _
                                  "V_KONTA_ALL.Id = v_bo.Id AND V_KONTA_ALL.IdPozycjiSlownika = v_bo.IdPozycjiSlownika "
            lObjSqlCommand.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"
        Else
            ' NULL As IdPozycjiSlownika keeps the column list identical to the dictionary branch,
            ' so both results fill the same table shape.
            lObjSqlCommand.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, NULL As IdPozycjiSlownika, tbKonta.IdParent, tbKonta.NrKontaValue, " & _
                                    "tbKonta.NrKonta, tbKonta.Nazwa As NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn, ISNULL(v_bo.KwotaMa, 0) AS BoMa, " & _
                                    "ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) AS BiezaceMa, ISNULL(v_nar.KwotaWn, " & _
                                    "0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
            lObjSqlCommand.From = "FROM tbKonta LEFT OUTER JOIN " & _
                                  " " & _
                                  "(SELECT     Id, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa) AS KwotaMa FROM V_OBROTY_ALL WHERE RokMiesiac >= @RokMiesiacOd AND " & _
                                  "RokMiesiac <= @RokMiesiacDo GROUP BY Id) " & _
                                  " v_nar ON tbKonta.Id = v_nar.Id LEFT OUTER JOIN " & _
                                  " " & _
                                  "(SELECT     Id, KwotaWn, KwotaMa FROM V_OBROTY_ALL WHERE RokMiesiac = @RokMiesiacDo) " & _
                                  " v_biezace ON tbKonta.Id = v_biezace.Id LEFT OUTER JOIN " & _
                                  " " & _
                                  "(SELECT     Id, KwotaWn, KwotaMa FROM V_OBROTY_ALL WHERE RokMiesiac = @RokMiesiacOd) " & _
                                  " v_bo ON tbKonta.Id = v_bo.Id "
            lObjSqlCommand.OrderBy = "ORDER BY tbKonta.NrKontaValue"
        End If

        ' The filter adds @RokMiesiacOd and @RokMiesiacDo, which both FROM clauses use, and only
        ' when its Is flag is True.
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
        lObjReportTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjReportTable)

        ' Full account list with IdParent, taken without filter or parameters.
        lObjReportTable = New CReportTable("tbKonta")
        lObjReportTable.SqlCommand = New DataAccess.CSqlCommand("SELECT Id, IdParent, NrKonta, NrKontaValue, Nazwa FROM tbKonta", "", "")
        Tables.Add(lObjReportTable)

        ' Formula fields are added after both tables: header/footer, then title, then criteria.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrTytul As String
            ' Built from the period's year and status text, so Okres must be set.
            lStrTytul = "Bilans otwarcia roku: " & mvarFiltr.Okres.Rok & " " & mvarFiltr.Okres.StatusAsText
            Tytul = lStrTytul
        End Get
    End Property
    Public Overrides Function IsDataSetReport() As Boolean
        IsDataSetReport = True
    End Function


    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            ' Criteria text comes straight from the filter, so it is empty when the filter's Is
            ' flag is False.
            Kryteria = mvarFiltr.ToText()
        End Get
    End Property

End Class
