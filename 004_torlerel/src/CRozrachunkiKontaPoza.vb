''' <summary>
''' Collection of tbRozrachunkiPoza rows for one off-ledger account, side and period, loaded from a
''' custom query. SqlSelect gathers the account id, the optional dictionary-position id, Typ,
''' Rozliczone and the period key from the base class. It hands them to BuildSqlSelect, which sums
''' the matched tbPozycjeRozrachunkowPoza amounts per row and filters on whether that sum covers the
''' entry amount. GetDbObjectItem turns each resulting Id or XML element into a CRozrachunekPoza.
''' </summary>
Public Class CRozrachunkiKontaPoza
    Inherits CBaseRozrachunkiKonta

    ''' <summary>
    ''' Takes a CKontoPozaksiegowe, which the base keeps as Konto for SqlSelect to read.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkres As COkres, ByVal lTyp As CApp.eTypRozrachunku, ByVal lRozliczone As CApp.YesNo)
        MyBase.New(lObjDb, lObjKonto, lObjOkres, lTyp, lRozliczone)
    End Sub

    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Dim loIdKonta As Integer = 0
            Dim loIdPozycjiSlownika As Integer = 0
            Dim loTypRozrachunku As CApp.eTypRozrachunku
            Dim loRozliczone As CApp.YesNo
            Dim loRokMiesiac As Integer = 0

            ' The position id stays 0 unless the account is a dictionary position; 0 makes
            ' BuildSqlSelect filter on IS NULL.
            loIdKonta = Konto.Id
            If Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                loIdPozycjiSlownika = Konto.PozycjaSlownika.Id
            End If
            loTypRozrachunku = Typ
            loRozliczone = Rozliczone
            loRokMiesiac = Okres.RokMiesiac

            Return BuildSqlSelect(loIdKonta, loIdPozycjiSlownika, loTypRozrachunku, loRozliczone, loRokMiesiac)
        End Get
    End Property

    ''' <summary>
    ''' Produces the SQL from its arguments alone, concatenating the numbers directly into the text.
    ''' </summary>
    Friend Function BuildSqlSelect(lIdKonta As Integer, lIdPozycjiSlownika As Integer, lTypRozrachunku As CApp.eTypRozrachunku, lRozliczone As CApp.YesNo, lRokMiesiac As Integer) As String
        Dim loSql As String = ""
        Dim loWhereDate As String = ""
        Dim loWhereKonto As String = ""

        ' A position id of 0 or less selects entries without a position. For example, IdKonta 7
        ' with position 0 gives IdKonta = 7 AND IdPozycjiSlownika IS NULL.
        If lIdPozycjiSlownika > 0 Then
            loWhereKonto = " tbZapisyPozaksiegowe.IdKonta = " & lIdKonta & " AND tbZapisyPozaksiegowe.IdPozycjiSlownika = " & lIdPozycjiSlownika
        Else
            loWhereKonto = " tbZapisyPozaksiegowe.IdKonta = " & lIdKonta & " AND tbZapisyPozaksiegowe.IdPozycjiSlownika IS NULL "
        End If

        ' Includes every period up to and including lRokMiesiac.
        loWhereDate = " tbZapisyPozaksiegowe.RokMiesiac <= " & lRokMiesiac

        loSql = "SELECT tbRozrachunkiPoza.Id, tbRozrachunkiPoza.IdRodzajuOdsetek, tbZapisyPozaksiegowe.IdKonta, tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.Kwota, ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) AS KwotaRozliczona , tbRozrachunkiPoza.TerminPlatnosci "
        loSql += " FROM tbZapisyPozaksiegowe INNER JOIN tbRozrachunkiPoza ON tbZapisyPozaksiegowe.Id = tbRozrachunkiPoza.IdZapisu LEFT OUTER JOIN "
        ' The subquery picks allocation rows whose opposite-side item lies in the same account and
        ' period range. It exposes the id on the requested side so the outer join can attach those
        ' rows to each item.
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "                           (SELECT tbPozycjeRozrachunkowPoza.IdRozrachunkuWn, tbPozycjeRozrachunkowPoza.Kwota "
        Else
            loSql += "                           (SELECT tbPozycjeRozrachunkowPoza.IdRozrachunkuMa, tbPozycjeRozrachunkowPoza.Kwota "
        End If
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "                             FROM tbPozycjeRozrachunkowPoza INNER JOIN tbRozrachunkiPoza ON tbPozycjeRozrachunkowPoza.IdRozrachunkuMa = tbRozrachunkiPoza.Id INNER JOIN tbZapisyPozaksiegowe ON tbRozrachunkiPoza.IdZapisu = tbZapisyPozaksiegowe.Id "
        Else
            loSql += "                             FROM tbPozycjeRozrachunkowPoza INNER JOIN tbRozrachunkiPoza ON tbPozycjeRozrachunkowPoza.IdRozrachunkuWn = tbRozrachunkiPoza.Id INNER JOIN tbZapisyPozaksiegowe ON tbRozrachunkiPoza.IdZapisu = tbZapisyPozaksiegowe.Id "
        End If
        loSql += "                             WHERE (" & loWhereKonto & " AND " & loWhereDate & ")"
        loSql += "                            ) tbPozycjeRozrachunkowPoza "
        ' The left join keeps unallocated items, whose NULL sum ISNULL turns into 0.
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "      ON tbRozrachunkiPoza.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuWn "
        Else
            loSql += "      ON tbRozrachunkiPoza.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuMa "
        End If
        loSql += " WHERE (tbRozrachunkiPoza.Typ = " & lTypRozrachunku & ") AND " & loWhereKonto & " AND " & loWhereDate & " "
        loSql += " GROUP BY tbRozrachunkiPoza.Id, tbRozrachunkiPoza.IdRodzajuOdsetek, tbZapisyPozaksiegowe.IdKonta, tbZapisyPozaksiegowe.IdPozycjiSlownika, tbZapisyPozaksiegowe.Kwota, tbZapisyPozaksiegowe.RokMiesiac, tbRozrachunkiPoza.TerminPlatnosci "
        ' Entries carry a single signed Kwota, so its absolute value is compared with the matched
        ' sum. For example, Kwota -250 with 250 matched gives 250 = 250, so the row is listed only
        ' under Yes.
        If lRozliczone = CApp.YesNo.No Then
            loSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) <> ABS(tbZapisyPozaksiegowe.Kwota)) "
        Else
            loSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) = ABS(tbZapisyPozaksiegowe.Kwota)) "
        End If
        ' Sorts by period and then Id; TerminPlatnosci is selected but plays no part in the order.
        loSql += " ORDER BY tbZapisyPozaksiegowe.RokMiesiac, tbRozrachunkiPoza.Id "

        Return loSql
    End Function

    ''' <summary>
    ''' Returns an empty name because the rows come from the SqlSelect override.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return ""
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRozrachunekPoza(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRozrachunekPoza()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

End Class
