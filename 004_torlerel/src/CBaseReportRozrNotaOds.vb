' Builds the data for an interest-note report on one account, either for one chosen note or for a
' summary of notes. The constructor stores the account, the optional document and the range.
' PrepareReportTables reads those fields to build three SQL-backed tables. The first table holds
' note documents joined to their periods, the second holds the account row, and the third holds
' the account's bank accounts. It then adds the Tresc text field and the shared header fields.
' Tytul and Adresat choose their output from the same range and account state.
Imports ksiegaCore

Public Class CBaseReportRozrNotaOds
    Inherits CBaseReport

    ''' <summary>
    ''' Required. Every query in PrepareReportTables reads its Id, SlownikowePozycja and
    ''' PozycjaSlownika, so Nothing here fails when the report is prepared.
    ''' </summary>
    Protected mvarKonto As CKonto
    Protected mvarDokumentOdsetkowy As CDokumentOdsetkowyKs = Nothing
    Protected mvarZakres As eZakres = eZakres.All

    ''' <summary>
    ''' Only NieZaksiegowane and Zaksiegowane add a condition on IdDokumentu. WybranaNota and All
    ''' add no row filter, and WybranaNota only changes the title.
    ''' </summary>
    Public Enum eZakres
        WybranaNota = 1
        NieZaksiegowane = 2
        Zaksiegowane = 3
        All = 99
    End Enum
    ''' <summary>
    ''' The optional document narrows only the first table. The account and bank-account tables are
    ''' still selected by lObjItem.
    ''' </summary>
    Public Sub New(ByVal lStrReportName As String, ByVal lObjItem As CKonto, ByVal lZakres As eZakres, Optional lObjDokumentOdsetkowy As CDokumentOdsetkowyKs = Nothing)
        MyBase.New(lStrReportName)

        mvarKonto = lObjItem
        mvarDokumentOdsetkowy = lObjDokumentOdsetkowy
        mvarZakres = lZakres
    End Sub


    Protected Overrides Sub PrepareReportTables()

        Dim lObjReportTable As CReportTable
        Dim lCommand As New CSqlCommand
        Dim lStrTabela As String = ""
        Dim lObjTekst As CTekst = Nothing

        lCommand = New CSqlCommand
        lObjReportTable = New CReportTable("tbDokumentyOdsetkowe")

        lCommand.Command = "SELECT tbDokumentyOdsetkoweKs.Id, tbDokumentyOdsetkoweKs.IdPozycjiRozrachunku, tbDokumentyOdsetkoweKs.IdOkresu, " & _
                                "tbOkresy.Nazwa, tbOkresy.RokMiesiac, tbDokumentyOdsetkoweKs.NrKolejny, tbDokumentyOdsetkoweKs.DataDokumentu, " & _
                                "tbDokumentyOdsetkoweKs.DataZdarzenia, tbDokumentyOdsetkoweKs.NrDokumentu, tbDokumentyOdsetkoweKs.Tresc, " & _
                                "tbDokumentyOdsetkoweKs.Kwota, tbDokumentyOdsetkoweKs.IdKonta, tbDokumentyOdsetkoweKs.IdPozycjiSlownika"
        lCommand.From = " FROM  tbDokumentyOdsetkoweKs INNER JOIN tbOkresy ON tbDokumentyOdsetkoweKs.IdOkresu = tbOkresy.Id"
        ' A given document wins over the account filter, so the rows are picked by the document Id
        ' alone.
        If Not IsNothing(mvarDokumentOdsetkowy) Then
            lCommand.WhereItems.Add("tbDokumentyOdsetkoweKs.Id = " & mvarDokumentOdsetkowy.Id)
        Else
            ' When SlownikowePozycja is true, PozycjaSlownika must be set. Otherwise the filter
            ' keeps only rows with no dictionary item for this account.
            If mvarKonto.SlownikowePozycja Then
                lCommand.WhereItems.Add("tbDokumentyOdsetkoweKs.IdKonta = " & mvarKonto.Id & " AND tbDokumentyOdsetkoweKs.IdPozycjiSlownika = " & mvarKonto.PozycjaSlownika.Id)
            Else
                lCommand.WhereItems.Add("tbDokumentyOdsetkoweKs.IdKonta = " & mvarKonto.Id & " AND tbDokumentyOdsetkoweKs.IdPozycjiSlownika IS NULL ")
            End If
        End If

        ' Example: NieZaksiegowane keeps rows whose IdDokumentu is NULL, and Zaksiegowane keeps
        ' the rest. This condition is added as another where item, even when a single document was
        ' chosen.
        Select Case mvarZakres
            Case eZakres.NieZaksiegowane
                lCommand.WhereItems.Add("tbDokumentyOdsetkoweKs.IdDokumentu IS NULL")
            Case eZakres.Zaksiegowane
                lCommand.WhereItems.Add("(NOT (tbDokumentyOdsetkoweKs.IdDokumentu IS NULL))")
        End Select
        lObjReportTable.SqlCommand = lCommand
        Tables.Add(lObjReportTable)

        lCommand = New CSqlCommand
        lObjReportTable = New CReportTable("tbKonta")
        ' The CASE falls back to tbKonta.Nazwa when no dictionary row was joined, so Nazwa is
        ' filled for both kinds of account.
        lCommand.Command = "SELECT tbKonta.Id, tbKonta.IdSlownika, tbPozycjeSlownikow.Id AS IdPozycjiSlownika, tbKonta.NrKonta, " & _
                                "CASE WHEN tbPozycjeSlownikow.Nazwa IS NULL THEN tbKonta.Nazwa ELSE tbPozycjeSlownikow.Nazwa END AS 'Nazwa', " & _
                                "tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta"
        ' The RIGHT OUTER JOIN keeps the account row when no dictionary row matches. This is the
        ' row the IS NULL branch below selects.
        lCommand.From = "FROM  tbPozycjeSlownikow RIGHT OUTER JOIN tbKonta ON tbPozycjeSlownikow.IdSlownika = tbKonta.IdSlownika"
        If mvarKonto.SlownikowePozycja Then
            lCommand.WhereItems.Add("tbKonta.Id = " & mvarKonto.Id & " AND tbPozycjeSlownikow.Id = " & mvarKonto.PozycjaSlownika.Id)
        Else
            lCommand.WhereItems.Add("tbKonta.Id = " & mvarKonto.Id & " AND tbPozycjeSlownikow.Id IS NULL ")
        End If
        lObjReportTable.SqlCommand = lCommand
        Tables.Add(lObjReportTable)


        lCommand = New CSqlCommand
        lObjReportTable = New CReportTable("tbRachunkiBankowe")
        lCommand.Command = "SELECT tbRachunkiBankowePozycjiSlownika.IdKonta, tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika," & _
                                " tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego, tbRachunkiBankowe.Nazwa, tbRachunkiBankowe.NazwaBanku, tbRachunkiBankowePozycjiSlownika.NrRachunku," & _
                                " tbRachunkiBankowe.RachunkiWirt, tbRachunkiBankowe.NrRachunkuGl"

        ' The INNER JOIN drops link rows that have no matching tbRachunkiBankowe record.
        lCommand.From = "FROM  tbRachunkiBankowePozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"
        If mvarKonto.SlownikowePozycja Then
            lCommand.WhereItems.Add("tbRachunkiBankowePozycjiSlownika.IdKonta = " & mvarKonto.Id & " AND tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika = " & mvarKonto.PozycjaSlownika.Id)
        Else
            lCommand.WhereItems.Add("tbRachunkiBankowePozycjiSlownika.IdKonta = " & mvarKonto.Id & " AND tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika IS NULL ")
        End If

        lObjReportTable.SqlCommand = lCommand
        Tables.Add(lObjReportTable)

        lObjTekst = New CTekst
        lObjTekst.FillByField("Typ", CTekst.eTypTekstu.NotaOdsetkowa)
        ' An Id above zero means a text of type NotaOdsetkowa was found. Otherwise an empty Tresc
        ' is still added, so the field always exists.
        If lObjTekst.Id > 0 Then
            FormulaFields.Add(New CReportFormulaField("Tresc", lObjTekst.Tresc))
        Else
            FormulaFields.Add(New CReportFormulaField("Tresc", ""))
        End If

        AddFormulaFields(CBaseReport.eFieldsType.UserName)
        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddTextField(eTextFieldsType.Licencja)
        AddTextField(eTextFieldsType.Wersja)

    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "NOTA ODSETKOWA"
            ' Only WybranaNota gives the single-note title. NieZaksiegowane, Zaksiegowane and All
            ' give the summary title.
            Select Case mvarZakres
                Case eZakres.WybranaNota
                    Tytul = "NOTA ODSETKOWA"
                Case Else
                    Tytul = "ZESTAWIENIE NOT ODSETKOWYCH"
            End Select
        End Get
    End Property

    Public Overrides Function Adresat() As CPozycjaSlownika
        ' Uses the account's dictionary item as the recipient when it has one. Otherwise it defers
        ' to the base report.
        If mvarKonto.SlownikowePozycja Then
            Adresat = mvarKonto.PozycjaSlownika
        Else
            Adresat = MyBase.Adresat()
        End If
    End Function

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = mvarKonto.ToText
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
