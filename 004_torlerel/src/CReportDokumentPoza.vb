' Prints one off-ledger document. The header row comes from V_DOKUMENTY_POZAKSIEGOWE by Id. The
' entries come from tbZapisyPozaksiegowe with their account and, where present, a dictionary
' position. The title uses the document's NrDokumentu, and Dokument exposes the document the
' report was created for.
Imports System.Data.SqlClient

Public Class CReportDokumentPoza
    Inherits CBaseReport

    Private mvarDokument As CDokumentPozaksiegowy
    Public ReadOnly Property Dokument As CDokumentPozaksiegowy
        Get
            Return mvarDokument
        End Get
    End Property

    Public Sub New(lObjItem As CDokumentPozaksiegowy)
        MyBase.New("DokPozaD")

        mvarDokument = lObjItem

    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjTb As CReportTable

        lObjTb = New CReportTable("tbDokumentyPozaksiegowe")

        lObjSqlCmd = New CSqlCommand

        lObjSqlCmd.Command = "SELECT Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, " & _
            "NrKsiegowy, DataDokumentu, NrDokumentu, Tresc, Ksiegi, Status"
        lObjSqlCmd.From = "FROM V_DOKUMENTY_POZAKSIEGOWE"
        ' The document Id is concatenated into the condition, so the table holds at most that one
        ' document's row.
        lObjSqlCmd.WhereItems.Add("Id = " & mvarDokument.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)

        '----------------------------------------------------------------------------------
        lObjTb = New CReportTable("tbZapisyPozaksiegowe")
        lObjSqlCmd = New CSqlCommand

        ' Both joined tables have Nazwa and NrKonta columns, so they are aliased to keep the
        ' account and dictionary-position values apart in the result.
        lObjSqlCmd.Command = "SELECT tbZapisyPozaksiegowe.Id, tbZapisyPozaksiegowe.IdDokumentu, tbZapisyPozaksiegowe.IdKonta, " & _
                                "tbKontaPozaksiegowe.NrKonta, tbKontaPozaksiegowe.Nazwa AS NazwaKonta, tbZapisyPozaksiegowe.IdPozycjiSlownika, " & _
                                "tbPozycjeSlownikow.NrKonta AS NrKontaPozycjiSlownika, tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, " & _
                                "tbZapisyPozaksiegowe.Opis, tbZapisyPozaksiegowe.Kwota"
        ' An entry appears only if its account exists, because of the inner join. The left join
        ' keeps entries without a dictionary position; for those, the dictionary columns come back
        ' as NULL.
        lObjSqlCmd.From = "FROM tbZapisyPozaksiegowe " & _
                        "INNER JOIN tbKontaPozaksiegowe ON tbZapisyPozaksiegowe.IdKonta = tbKontaPozaksiegowe.Id " & _
                        "LEFT OUTER JOIN tbPozycjeSlownikow ON tbZapisyPozaksiegowe.IdPozycjiSlownika = tbPozycjeSlownikow.Id"
        lObjSqlCmd.WhereItems.Add("tbZapisyPozaksiegowe.IdDokumentu = " & mvarDokument.Id)
        lObjTb.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTb)
        '------------------------------------------------------------------------------------

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Dokument: " & mvarDokument.NrDokumentu
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
