' Shows how one account's settlements were matched with payments or credits. Each row pairs one
' settlement with one pairing item, along with the counterpart's document number, date and text.
' The query is limited to a single account number and to settlements of Typ -1, ordered by due
' date. The title is built from the account's number and name, plus street and post lines when the
' account is a dictionary position.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Public Class CReportRozrachunkiKontaKsRozl
    Inherits CBaseReport

#Region "Private vars"

    Protected mvarKonto As CKonto

#End Region

#Region "Public methods"

    Public Sub New(ByVal lObjItem As CKonto)
        MyBase.New("RozrachunkiKontaKsRozl")

        mvarKonto = lObjItem
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCommand As CSqlCommand

        lObjSqlCommand = New CSqlCommand

        lObjTable = New CReportTable("tbMainTable")

        ' Kwota here keeps its sign, Wn minus Ma, unlike the day report, which takes the absolute
        ' value. The counterpart's fields are read through the _1 aliases.
        lObjSqlCommand.Command = "SELECT tbRozrachunkiKs.Id AS IdRozrachunkuKs, tbRozrachunkiKs.IdZapisu, tbDokumenty.NrDokumentu, " & _
                                 "tbDokumenty.DataDokumentu, tbRozrachunkiKs.TerminPlatnosci, tbDokumenty.Tresc, tbZapisy.KwotaWn - " & _
                                 "tbZapisy.KwotaMa AS Kwota, tbDokumenty_1.NrDokumentu AS NrKokumentuZaplaty, tbDokumenty_1.DataDokumentu AS " & _
                                 "DataDokumentuZaplaty, tbDokumenty_1.Tresc AS TrescDokumentuZaplaty, tbPozycjeRozrachunkowKs.Kwota AS KwotaZaplaty"

        ' Every join is INNER, so settlements that have no pairing items are left out. A
        ' settlement matched in two parts yields two rows, one per tbPozycjeRozrachunkowKs item.
        lObjSqlCommand.From = "FROM  tbRozrachunkiKs INNER JOIN tbZapisy ON tbRozrachunkiKs.IdZapisu = tbZapisy.Id INNER JOIN tbDokumenty ON " & _
                              "tbZapisy.IdDokumentu = tbDokumenty.Id INNER JOIN tbPozycjeRozrachunkowKs ON tbRozrachunkiKs.Id = " & _
                              "tbPozycjeRozrachunkowKs.IdRozrachunkuWn INNER JOIN tbRozrachunkiKs AS tbRozrachunkiKs_1 ON " & _
                              "tbPozycjeRozrachunkowKs.IdRozrachunkuMa = tbRozrachunkiKs_1.Id INNER JOIN tbZapisy AS tbZapisy_1 ON " & _
                              "tbRozrachunkiKs_1.IdZapisu = tbZapisy_1.Id INNER JOIN tbDokumenty AS tbDokumenty_1 ON " & _
                              "tbZapisy_1.IdDokumentu = tbDokumenty_1.Id"

        lObjSqlCommand.OrderBy = "ORDER BY tbRozrachunkiKs.TerminPlatnosci"

        ' The match on account number is exact, not a range.
        lObjSqlCommand.WhereItems.Add("tbZapisy.NrKontaValue = @NrKontaValue")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
        ' Restricts the rows to settlements whose Typ is -1.
        lObjSqlCommand.WhereItems.Add("tbRozrachunkiKs.Typ = - 1")

        lObjTable.SqlCommand = lObjSqlCommand
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)

        AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrResult As String
            lStrResult = ""

            ' The title starts with the account number, then a blank line, because two vbNewLine
            ' are appended before the name.
            lStrResult = "Historia zarachowania wpłat/uznań konta: " & mvarKonto.NrKonta
            lStrResult = lStrResult & VB.vbNewLine

            lStrResult = lStrResult & vbNewLine & mvarKonto.Nazwa
            ' Street and post lines are added only for accounts of the dictionary-position type,
            ' which also need PozycjaSlownika to be set.
            If mvarKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                lStrResult = lStrResult & vbNewLine & mvarKonto.PozycjaSlownika.Ulica
                lStrResult = lStrResult & vbNewLine & mvarKonto.PozycjaSlownika.Poczta
            End If

            Return lStrResult
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return mvarKonto.ToText
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

#End Region

End Class
