''' <summary>
''' Defines CBaseReportRozrachunkiKsSlAll, which lists accounts from V_KONTA_ALL with a summed
''' Kwota, a combined KwotaOdsetek and a resulting Saldo. Its PrepareReportTables builds
''' tbMainTable, lets CFiltrRozrachunkiKsSlAll add its conditions, and can narrow the result to one
''' CPozycjaSlownika. Three subclasses call this base first. The Kr variant then appends per-account
''' KwotaWn totals for the period, and the WezwPotw variant appends bank account rows and letter
''' formula fields. CReportRozrachunkiKsWezwPotw instead derives from CBaseReportRozrachunkiKs, adds
''' the same letter fields, and overrides GetDataSet to fill a QrCode column row by row.
''' </summary>
Public MustInherit Class CBaseReportRozrachunkiKsSlAll
    Inherits CBaseReport

    ''' <summary>
    ''' Optional. When it is Nothing, neither the main query nor the bank account query is
    ''' restricted to a dictionary position.
    ''' </summary>
    Protected mvarPozycjaSlownika As CPozycjaSlownika
    Protected mvarFiltr As CFiltrRozrachunkiKsSlAll

    Friend Sub New(lStrReportName As String, lObjFiltr As CFiltrRozrachunkiKsSlAll, Optional lObjPozycjaSlownika As CPozycjaSlownika = Nothing)


        MyBase.New(lStrReportName)

        mvarFiltr = lObjFiltr

        mvarPozycjaSlownika = lObjPozycjaSlownika

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As New CSqlCommand()
        Dim lStrFrom As String = ""
        Dim lStrWhere As String = ""
        Dim lObjKonto As CKonto = Nothing


        lObjTable = New CReportTable("tbMainTable")
        ' KwotaOdsetek adds three separately computed sums, and Saldo subtracts all three from
        ' Kwota, with missing subquery rows counting as 0. For example, Kwota 1000 with ROZRACH
        ' 20, ODS 30 and no ODSNOTYR row gives KwotaOdsetek 50 and Saldo 950.
        lObjSqlCommand.Command = _
            "SELECT V_KONTA_ALL.Id AS IdKonta,tbKonta_1.Nazwa AS NazwaKontaSynt, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, " & _
            "V_KONTA_ALL.NazwaKonta, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.InfoLokal, " & _
            "ISNULL(ROZRACH.Kwota, 0) AS Kwota, ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) + ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS KwotaOdsetek, " & _
            "ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) - ISNULL(ODSNOTYR.KwotaOdsetek, 0) AS Saldo"

        ' ODSNOTYR sums tbDokumentyOdsetkoweKs rows that have neither IdPozycjiRozrachunku nor
        ' IdDokumentu, for periods up to @RokMiesiacDo, grouped by account number. It uses the
        ' same NULL-tolerant IdPozycjiSlownika match as the other joins.
        lStrFrom &= " FROM V_KONTA_ALL LEFT OUTER JOIN "
        lStrFrom &= "        (SELECT V_KONTA_ALL.NrKontaValue, SUM(tbDokumentyOdsetkoweKs.Kwota) AS KwotaOdsetek "
        lStrFrom &= "         FROM tbDokumentyOdsetkoweKs INNER JOIN V_KONTA_ALL ON tbDokumentyOdsetkoweKs.IdKonta = V_KONTA_ALL.Id AND (tbDokumentyOdsetkoweKs.IdPozycjiSlownika = V_KONTA_ALL.IdPozycjiSlownika OR tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL AND V_KONTA_ALL.IdPozycjiSlownika IS NULL) INNER JOIN tbOkresy ON tbDokumentyOdsetkoweKs.IdOkresu = tbOkresy.Id"
        lStrFrom &= "         WHERE      (tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku IS NULL) AND (tbDokumentyOdsetkoweKs.IdDokumentu IS NULL) AND (tbOkresy.RokMiesiac <= @RokMiesiacDo) "
        lStrFrom &= "         GROUP BY V_KONTA_ALL.NrKontaValue) ODSNOTYR ON V_KONTA_ALL.NrKontaValue = ODSNOTYR.NrKontaValue LEFT OUTER JOIN"

        ' ODS and ROZRACH apply the same @RokMiesiacDo cut-off, so all three sums cover the same
        ' range of periods.
        lStrFrom &= "        (SELECT     NrKontaValue, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS_ODSETKI WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ODS ON V_KONTA_ALL.NrKontaValue = ODS.NrKontaValue LEFT OUTER JOIN"
        lStrFrom &= "        (SELECT     NrKontaValue, SUM(Kwota) AS Kwota, SUM(KwotaOdsetek) AS KwotaOdsetek FROM V_ROZRACHUNKI_KS WHERE (RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) ROZRACH ON V_KONTA_ALL.NrKontaValue = ROZRACH.NrKontaValue LEFT OUTER JOIN"
        ' tbKonta_1 is matched on the first five characters of the account number to supply
        ' NazwaKontaSynt. For example, 20101001 looks up 20101. Because the join is a left join,
        ' NazwaKontaSynt is NULL when no such row exists.
        lStrFrom &= " tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbKonta ON V_KONTA_ALL.Id = tbKonta.Id LEFT OUTER JOIN tbKonta AS tbKonta_1 ON LEFT(V_KONTA_ALL.NrKontaValue, 5) = tbKonta_1.NrKontaValue"

        lObjSqlCommand.From = lStrFrom
        ' Cleared because aggregation happens only inside the subqueries, so the outer query
        ' returns one row per V_KONTA_ALL row.
        lObjSqlCommand.GroupBy = ""


        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        If Not IsNothing(mvarPozycjaSlownika) Then
            ' The position Id is concatenated into the condition and combined with whatever
            ' conditions the filter added.
            lObjSqlCommand.WhereItems.Add("V_KONTA_ALL.IdPozycjiSlownika = " & mvarPozycjaSlownika.Id)
        End If


        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)


        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
        AddFormulaFields(eFieldsType.Kryteria)

    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Rozrachunki kont"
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

Public Class CReportRozrachunkiKsSlAllLista
    Inherits CBaseReportRozrachunkiKsSlAll

    Public Sub New(lObjFiltr As CFiltrRozrachunkiKsSlAll)


        MyBase.New("RozrKsSlAllLista", lObjFiltr)


    End Sub

End Class

Public Class CReportRozrachunkiKsSlAllKr
    Inherits CBaseReportRozrachunkiKsSlAll


    Public Sub New(lObjFiltr As CFiltrRozrachunkiKsSlAll)


        MyBase.New("RozrKsSlAllKr", lObjFiltr)


    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjTable As CReportTable = Nothing
        Dim lObjSqlCommand As New CSqlCommand()
        Dim lObjKonto As CKonto = Nothing
        Dim lStrWhere As String = ""
        Dim lIntIndex As Integer = 0

        ' The base main table is built first, and tbZapisyWn is appended after it.
        MyBase.PrepareReportTables()

        'aktualne obroty konta
        lObjTable = New CReportTable("tbZapisyWn")

        lObjSqlCommand.Command = "SELECT NrKontaValue, SUM(KwotaWn) AS KwotaWn"
        lObjSqlCommand.From = "FROM  tbZapisy"
        lObjSqlCommand.GroupBy = "GROUP BY NrKontaValue"
        lObjSqlCommand.OrderBy = "NrKontaValue"
        lObjSqlCommand.WhereItems.Add("IdOkresu = @IdOkresu")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOkresu", mvarFiltr.Okres.Id))

        ' Each selected account adds a prefix test with its own numbered parameter. For example,
        ' accounts 201 and 2023 produce Left(NrKontaValue,3) = @NrKontaValue0 OR
        ' Left(NrKontaValue,4) = @NrKontaValue1. With no accounts, every account's totals for the
        ' period are returned.
        If Not IsNothing(mvarFiltr.Konta) AndAlso mvarFiltr.Konta.Count > 0 Then
            For Each lObjKonto In mvarFiltr.Konta
                lStrWhere &= IIf(lStrWhere = "", "", " OR ") & " Left(NrKontaValue," & Len(lObjKonto.NrKontaValue) & ") = @NrKontaValue" & lIntIndex
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue" & lIntIndex, lObjKonto.NrKontaValue))
                lIntIndex += 1
            Next

            ' The parentheses keep the OR chain from mixing with the other conditions, such as the
            ' period test.
            lObjSqlCommand.WhereItems.Add("(" & lStrWhere & ")")
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)


    End Sub
End Class

Public Class CReportRozrachunkiKsSlAllWezwPotw
    Inherits CBaseReportRozrachunkiKsSlAll



    Private mvarWezwPotw As CWezwPotw

    Public Sub New(lObjFiltr As CFiltrRozrachunkiKsSlAll, lObjWezwPotw As CWezwPotw, Optional lObjPozycjaSlownika As CPozycjaSlownika = Nothing)


        MyBase.New("RozrKsSlAllWezwPotw", lObjFiltr, lObjPozycjaSlownika)

        mvarWezwPotw = lObjWezwPotw

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjSqlCommand As New CSqlCommand()
        Dim lObjTable As CReportTable = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lStrWhereKonta As String = ""

        ' The base builds tbMainTable, including the optional position restriction, before the
        ' bank account table is added.
        MyBase.PrepareReportTables()


        lObjTable = New CReportTable("tbRachunkiBankowe")
        lObjSqlCommand = New CSqlCommand()
        lObjSqlCommand.Command = "SELECT tbRachunkiBankowePozycjiSlownika.IdKonta, tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika, " & _
                          "tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego, tbRachunkiBankowe.Nazwa, tbRachunkiBankowePozycjiSlownika.NrRachunku, tbRachunkiBankowe.NazwaBanku"
        lObjSqlCommand.From = "FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"

        ' Account Ids are concatenated into an OR chain and wrapped in parentheses. When the
        ' filter has no accounts, bank accounts of every account are returned.
        If Not IsNothing(mvarFiltr.Konta) AndAlso mvarFiltr.Konta.Count > 0 Then
            For Each lObjKonto In mvarFiltr.Konta
                lStrWhereKonta &= IIf(lStrWhereKonta = "", "", " OR ") & "tbRachunkiBankowePozycjiSlownika.IdKonta = " & lObjKonto.Id
            Next

            lObjSqlCommand.WhereItems.Add("(" & lStrWhereKonta & ")")
        End If

        If Not IsNothing(mvarPozycjaSlownika) Then
            lObjSqlCommand.WhereItems.Add("tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = " & mvarPozycjaSlownika.Id)
        End If

        lObjTable.SqlCommand = lObjSqlCommand
        Me.Tables.Add(lObjTable)


        ' DataSalda holds the date part of the period's last day and is passed with
        ' FieldType.Other. ShowOdsetki is passed as a Boolean field.
        AddFormulaFields(eFieldsType.UserName)
        Me.FormulaFields.Add(New CReportFormulaField("PismoTytul", mvarWezwPotw.Tytul))
        Me.FormulaFields.Add(New CReportFormulaField("DataSalda", mvarFiltr.Okres.MaxDate.Date, CReportFormulaField.FieldType.Other))
        Me.FormulaFields.Add(New CReportFormulaField("PismoTresc", mvarWezwPotw.Tekst.Tresc))
        Me.FormulaFields.Add(New CReportFormulaField("ShowOdsetki", mvarWezwPotw.Odsetki, CReportFormulaField.FieldType.Boolean))


    End Sub

End Class

Public Class CReportRozrachunkiKsWezwPotw
    Inherits CBaseReportRozrachunkiKs

    Private mvarWezwPotw As CWezwPotw

    Public Sub New(lObjFiltr As CFiltrRozrachunkiKs, lObjWezwPotw As CWezwPotw)

        MyBase.New("RozrKsWezwPotw", lObjFiltr)

        mvarWezwPotw = lObjWezwPotw

    End Sub

    Protected Overrides Sub PrepareReportTables()

        Dim lObjSqlCommand As New CSqlCommand()

        ' Base tables come first, then the user name field and the letter fields, in the same form
        ' as the SlAll variant.
        MyBase.PrepareReportTables()

        AddFormulaFields(eFieldsType.UserName)
        Me.FormulaFields.Add(New CReportFormulaField("PismoTytul", mvarWezwPotw.Tytul))
        Me.FormulaFields.Add(New CReportFormulaField("DataSalda", mvarFiltr.Okres.MaxDate.Date, CReportFormulaField.FieldType.Other))
        Me.FormulaFields.Add(New CReportFormulaField("PismoTresc", mvarWezwPotw.Tekst.Tresc))
        Me.FormulaFields.Add(New CReportFormulaField("ShowOdsetki", mvarWezwPotw.Odsetki, CReportFormulaField.FieldType.Boolean))

        ' Exactly one Dotyczy field is always added. Slownikowe accounts use Nazwa,
        ' PozycjaSlownika accounts use NazwaSlownikowe, and any other type gets an empty string.
        If mvarFiltr.FiltrKonto.Konto.TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
            Me.FormulaFields.Add(New CReportFormulaField("Dotyczy", "Dotyczy: " & mvarFiltr.FiltrKonto.Konto.Nazwa))
        ElseIf mvarFiltr.FiltrKonto.Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
            Me.FormulaFields.Add(New CReportFormulaField("Dotyczy", "Dotyczy: " & mvarFiltr.FiltrKonto.Konto.NazwaSlownikowe))
        Else
            Me.FormulaFields.Add(New CReportFormulaField("Dotyczy", ""))
        End If

    End Sub

    ''' <summary>
    ''' Post-processes the base dataset by filling tbMainTable's QrCode column row by row.
    ''' </summary>
    Public Overrides Function GetDataSet() As System.Data.DataSet

        Dim lObjDataSet As DataSet
        Dim lObjDataTable As DataTable
        Dim lObjRow As DataRow
        Dim lStrQrCodeText As String

        lObjDataSet = MyBase.GetDataSet


        lObjDataTable = lObjDataSet.Tables("tbMainTable")

        For Each lObjRow In lObjDataTable.Rows
            Try
                ' A code is built only when both Saldo and NrRachunku are present and Saldo is
                ' negative. For example, Saldo -150 gets a code, while 150 or a missing account
                ' number gets DBNull.
                If Not IsDBNull(lObjRow("Saldo")) And Not IsDBNull(lObjRow("NrRachunku")) AndAlso lObjRow("Saldo") < 0 Then

                    ' The text combines ObjApp.Ewidencja's Nip and Nazwa, the row's account number
                    ' and Saldo, the configured QrCodeTrescWezwPotw text and "PL".
                    ' CApp.QrCodeBitmap then renders it with error correction level L.
                    lStrQrCodeText = CApp.QrCodePayString(ObjApp.Ewidencja.Nip, lObjRow("NrRachunku"), lObjRow("Saldo"), ObjApp.Ewidencja.Nazwa, ObjApp.Config.QrCodeTrescWezwPotw, "PL")

                    lObjRow("QrCode") = CApp.QrCodeBitmap(lStrQrCodeText, 0, 3, CApp.EQrCodeErrorCorrection.L)
                Else
                    lObjRow("QrCode") = System.DBNull.Value
                End If
            Catch ex As Exception
                lObjRow("QrCode") = System.DBNull.Value
            End Try
        Next

        ' Marks the QrCode edits as accepted, so the rows are returned in the Unchanged state with
        ' no pending modifications.
        lObjDataTable.AcceptChanges()

        Return lObjDataSet

    End Function
End Class
