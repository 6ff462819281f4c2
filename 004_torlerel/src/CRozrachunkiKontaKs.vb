''' <summary>
''' Collection of tbRozrachunkiKs rows for one account, side and period, loaded from a custom query
''' instead of a table name. SqlSelect reads the Konto, Okres, Typ and Rozliczone values held by the
''' base class and passes them to BuildSqlSelect. That query sums the matched
''' tbPozycjeRozrachunkowKs amounts per row and keeps either the fully matched rows or the rest.
''' GetDbObjectItem turns each Id or XML element into a CRozrachunekKs.
''' </summary>
Public Class CRozrachunkiKontaKs
    Inherits CBaseRozrachunkiKonta

    Friend Sub New(ByVal lObjDb As CDb, ByVal lObjKonto As CKonto, ByVal lObjOkres As COkres, ByVal lTyp As CApp.eTypRozrachunku, ByVal lRozliczone As CApp.YesNo)
        MyBase.New(lObjDb, lObjKonto, lObjOkres, lTyp, lRozliczone)
    End Sub

    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Dim loIdKonta As Integer = 0
            Dim loIdPozycjiSlownika As Integer = 0
            Dim loTypRozrachunku As CApp.eTypRozrachunku
            Dim loRozliczone As CApp.YesNo
            Dim loRokMiesiac As Integer = 0

            ' A dictionary-position account passes both ids. For any other account type the
            ' position id stays 0, which BuildSqlSelect turns into an IS NULL filter.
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
    ''' Builds the SQL by concatenating its numeric arguments and reads no instance state, so it can
    ''' be called with explicit values.
    ''' </summary>
    Friend Function BuildSqlSelect(lIdKonta As Integer, lIdPozycjiSlownika As Integer, lTypRozrachunku As CApp.eTypRozrachunku, lRozliczone As CApp.YesNo, lRokMiesiac As Integer) As String
        Dim loSql As String = ""
        Dim loWhereDate As String = ""
        Dim loWhereKonto As String = ""

        ' A position id of 0 or less means no position. For example, IdKonta 12 with position 0
        ' gives IdKonta = 12 AND IdPozycjiSlownika IS NULL.
        If lIdPozycjiSlownika > 0 Then
            loWhereKonto = " tbZapisy.IdKonta = " & lIdKonta & " AND tbZapisy.IdPozycjiSlownika = " & lIdPozycjiSlownika
        Else
            loWhereKonto = " tbZapisy.IdKonta = " & lIdKonta & " AND tbZapisy.IdPozycjiSlownika IS NULL "
        End If

        ' This is an inclusive upper bound with no lower bound, so entries from all earlier
        ' periods are included as well.
        loWhereDate = " tbZapisy.RokMiesiac <= " & lRokMiesiac

        loSql = "SELECT tbRozrachunkiKs.Id, tbRozrachunkiKs.IdRodzajuOdsetek, tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, tbZapisy.KwotaWn, tbZapisy.KwotaMa, ISNULL(SUM(tbPozycjeRozrachunkowKs.Kwota), 0) AS KwotaRozliczona, tbRozrachunkiKs.TerminPlatnosci "
        loSql += " FROM tbZapisy INNER JOIN tbRozrachunkiKs ON tbZapisy.Id = tbRozrachunkiKs.IdZapisu LEFT OUTER JOIN "
        ' The derived table takes allocation rows whose opposite-side item belongs to the same
        ' account and period range. For Wn it exposes IdRozrachunkuWn to join on; for Ma it
        ' exposes IdRozrachunkuMa.
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "                           (SELECT tbPozycjeRozrachunkowKs.IdRozrachunkuWn, tbPozycjeRozrachunkowKs.Kwota "
        Else
            loSql += "                           (SELECT tbPozycjeRozrachunkowKs.IdRozrachunkuMa, tbPozycjeRozrachunkowKs.Kwota "
        End If
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "                             FROM tbPozycjeRozrachunkowKs INNER JOIN tbRozrachunkiKs ON tbPozycjeRozrachunkowKs.IdRozrachunkuMa = tbRozrachunkiKs.Id INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id "
        Else
            loSql += "                             FROM tbPozycjeRozrachunkowKs INNER JOIN tbRozrachunkiKs ON tbPozycjeRozrachunkowKs.IdRozrachunkuWn = tbRozrachunkiKs.Id INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id "
        End If
        loSql += "                             WHERE (" & loWhereKonto & " AND " & loWhereDate & ")"
        loSql += "                            ) tbPozycjeRozrachunkowKs "
        ' The left join keeps items that have no allocations; ISNULL then turns their empty sum
        ' into 0.
        If lTypRozrachunku = CApp.eTypRozrachunku.Wn Then
            loSql += "      ON tbRozrachunkiKs.Id = tbPozycjeRozrachunkowKs.IdRozrachunkuWn "
        Else
            loSql += "      ON tbRozrachunkiKs.Id = tbPozycjeRozrachunkowKs.IdRozrachunkuMa "
        End If
        ' Typ is concatenated as its enum number. RokMiesiac is grouped so that ORDER BY can use
        ' it.
        loSql += " WHERE (tbRozrachunkiKs.Typ = " & lTypRozrachunku & ") AND " & loWhereKonto & " AND " & loWhereDate & " "
        loSql += " GROUP BY tbRozrachunkiKs.Id, tbRozrachunkiKs.IdRodzajuOdsetek, tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, tbZapisy.KwotaWn, tbZapisy.KwotaMa, tbZapisy.RokMiesiac, tbRozrachunkiKs.TerminPlatnosci "
        ' No keeps rows whose matched sum differs from ABS(KwotaWn - KwotaMa), and Yes keeps rows
        ' where they are equal. For example, KwotaWn 100, KwotaMa 0 and 40 matched gives 40 <>
        ' 100, so the row appears only under No.
        If lRozliczone = CApp.YesNo.No Then
            loSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowKs.Kwota), 0) <> ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) "
        Else
            loSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowKs.Kwota), 0) = ABS(tbZapisy.KwotaWn - tbZapisy.KwotaMa)) "
        End If
        ' Sorts by earliest TerminPlatnosci first, then by period, with Id breaking ties.
        loSql += " ORDER BY tbRozrachunkiKs.TerminPlatnosci, tbZapisy.RokMiesiac, tbRozrachunkiKs.Id "

        Return loSql
    End Function

    ''' <summary>
    ''' Returns an empty name because the rows are defined by the SqlSelect override.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return ""
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRozrachunekKs(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRozrachunekKs()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

End Class
