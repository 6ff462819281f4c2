''' <summary>
''' Produces the general journal: one row per ledger entry with its document, period, register and
''' account, ordered by month, register and sequence numbers, plus the user list. The filter amends
''' the query and also supplies the register name and period range for the title and the criteria
''' text.
''' </summary>
Public Class CReportDziennik
	Inherits CBaseReport

	Private mvarFiltr As CFiltrDziennik
	Friend Sub New(lObjFiltr As CFiltrDziennik)
		MyBase.New("Dziennik")
		mvarFiltr = lObjFiltr
	End Sub

	Protected Overrides Sub PrepareReportTables()
		Dim lCrTable As CReportTable

		Dim lObjSqlCommand As New CSqlCommand()

		'Main table
		lCrTable = New CReportTable("tbDziennik")
        ' NrKsiegowy is the register symbol, a space, the period name, a slash and the document
        ' sequence number.
        lObjSqlCommand.Command = " SELECT tbZapisy.Id, tbZapisy.OwnerId, tbZapisy.RokMiesiac, " &
								 "tbDokumenty.IdRejestru, tbDokumenty.NrKolejny AS NrKolejnyDokumentu, " &
								 " tbZapisy.NrKolejny, tbDokumenty.DataDokumentu, tbDokumenty.DataWprowadzenia, tbDokumenty.NrDokumentu, " &
                                 " tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny " &
                                 "AS varchar) AS NrKsiegowy, " &
								 " tbPozycjeDokumentow.Opis, tbZapisy.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbZapisy.KwotaWn, tbZapisy.KwotaMa"
        ' Every join is inner, so an entry is left out if its document line, document, period or
        ' register is missing, or if it has no V_KONTA_ALL match on NrKontaValue.
        lObjSqlCommand.From = " FROM tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN " &
								" tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbOkresy ON tbDokumenty.IdOkresu =" &
								" tbOkresy.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN V_KONTA_ALL ON" &
								" tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue"

        ' The ordering is set before the filter runs, so the filter receives a command that
        ' already has it.
        lObjSqlCommand.OrderBy = "ORDER BY tbZapisy.RokMiesiac, tbDokumenty.IdRejestru, tbZapisy.NrKolejny, tbDokumenty.NrKolejny"
        mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

        lCrTable.SqlCommand = lObjSqlCommand
		Tables.Add(lCrTable)

		Tables.Add(GetDefaultReportTable("tbUsers", ""))

		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		AddFormulaFields(eFieldsType.Kryteria)
	End Sub

	Protected Overrides ReadOnly Property Tytul As String
		Get
			' The filter must have RejestrDokumentow and its Rejestr set, or reading Nazwa fails.
			Return "Dziennik " & mvarFiltr.RejestrDokumentow.Rejestr.Nazwa & " " & mvarFiltr.OkresOdDo.ToText
		End Get
	End Property

	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function

	Protected Overrides ReadOnly Property Kryteria As String
		Get
			Return mvarFiltr.ToText
		End Get
	End Property
End Class
