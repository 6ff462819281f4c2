' Builds a two-table report of the tbDokumentyMagazynowe records. The first table, tbDokumenty,
' has one row per document with its kind, its two magazyny and its contractor columns. The second,
' tbPozycje, holds the item rows, linked back to the first through IdDokumentu. The constructor's
' optional document picks the mode. When a document is given, both queries are pinned to its Id
' and Tytul and Adresat come from it. Otherwise, the filter adds its conditions to each query and
' a generic title is used. Kryteria reads the filter in both modes, whenever one was passed.
Imports CrystalDecisions.CrystalReports.Engine

Public Class CBaseReportDokMag
	Inherits CBaseReport
	''' <summary>
	''' Only read when no document is given, plus by Kryteria; it may be Nothing only if a document
	''' is supplied, because the filtered branch calls it unconditionally.
	''' </summary>
	Private mvarFiltr As CFiltrDokumentyMagazynowe = Nothing
	''' <summary>
	''' Nothing means list mode; a non-Nothing value switches every query, the title and the
	''' addressee to this single document.
	''' </summary>
	Private mvarDokument As CDokumentMagazynowy = Nothing

	''' <summary>
	''' The filter is kept even when a document is passed, so a single-document report can still
	''' show the filter's criteria text.
	''' </summary>
	Public Sub New(lStrReportName As String, lObjFiltr As CFiltrDokumentyMagazynowe, Optional lObjDokument As CDokumentMagazynowy = Nothing)
		MyBase.New(lStrReportName)
		mvarFiltr = lObjFiltr
		mvarDokument = lObjDokument
	End Sub

	Public Overrides Function Adresat() As CPozycjaSlownika
		' In list mode there is no single contractor, so the base class decides the addressee.
		If Not IsNothing(mvarDokument) Then
			Return mvarDokument.Kontrahent
		Else
			Return MyBase.Adresat()
		End If
	End Function

	Protected Overrides Sub PrepareReportTables()
#Region "Tabela główna - tbDokumenty"
		Dim lObjSqlCommand As New CSqlCommand()
		Dim lObjTable As New CReportTable("tbDokumenty")
		' The value columns are summed while every other selected column is repeated in GROUP BY,
		' which SQL requires. A column added to this list must also be added to GroupBy, or the
		' query fails. The amounts are grouped per document Id.
		lObjSqlCommand.Command = " SELECT tbDokumentyMagazynowe.Id, tbDokumentyMagazynowe.IdOkresu, tbDokumentyMagazynowe.RokMiesiac, tbDokumentyMagazynowe.NrKolejny, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.DataZdarzenia, tbDokumentyMagazynowe.TerminPlatnosci, tbDokumentyMagazynowe.NrDokumentu, tbDokumentyMagazynowe.Tresc, tbDokumentyMagazynowe.Ksiegi, tbDokumentyMagazynowe.IdRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Nazwa AS NazwaRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Sort AS SortRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Symbol AS SymbolRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.IdTypu AS IdTypuRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.RodzajDok, tbDokumentyMagazynowe.IdMagazynu, tbMagazyny.Sort AS SortMagazynu, tbMagazyny.Symbol AS SymbolMagazynu, tbMagazyny.Nazwa AS NazwaMagazynu, tbMagazyny.IdTypu AS IdTypuMagazynu, tbDokumentyMagazynowe.IdMagazynu2, tbMagazyny_1.Sort AS SortMagazynu2, tbMagazyny_1.Symbol AS SymbolMagazynu2, tbMagazyny_1.Nazwa AS NazwaMagazynu2, tbMagazyny_1.IdTypu AS IdTypuMagazynu2, tbDokumentyMagazynowe.IdKontrahenta, tbPozycjeSlownikow.Nazwa AS NazwaKontrahenta, tbPozycjeSlownikow.IdSlownika AS IdSlownikaKontrahenta, tbPozycjeSlownikow.NrWSlowniku AS NrWSlownikuKontrahenta, tbPozycjeSlownikow.NrKontaValue AS NrKontaValueKontrahenta, tbPozycjeSlownikow.NrKonta AS NrKontaKontrahenta, tbPozycjeSlownikow.Miejscowosc AS MiejscowoscKontrahenta, tbPozycjeSlownikow.Ulica AS UlicaKontrahenta,  tbPozycjeSlownikow.Poczta AS PocztaKontrahenta, tbPozycjeSlownikow.Vat AS VatKontrahenta, tbPozycjeSlownikow.Nip AS NipKontrahenta, tbPozycjeSlownikow.Telefon AS TelefonKontrahenta, tbPozycjeSlownikow.Fax AS FaxKontrahenta, tbPozycjeSlownikow.Email AS EmailKontrahenta, tbDokumentyMagazynowe.DataDowoduDostawy, tbDokumentyMagazynowe.NrDowoduDostawy, tbDokumentyMagazynowe.Zatwierdzony, tbDokumentyMagazynowe.VatOd, SUM(tbDokumentyMagazynowe.WrNetto) AS WrNetto, SUM(tbDokumentyMagazynowe.WrVat) AS WrVat, SUM(tbDokumentyMagazynowe.WrBrutto) AS WrBrutto  "
		' INNER joins drop documents lacking a kind or a first magazyn. The LEFT joins keep
		' documents without a contractor or a second magazyn, with those columns returned as NULL.
		lObjSqlCommand.From = "FROM  tbDokumentyMagazynowe INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id LEFT JOIN tbPozycjeSlownikow ON tbDokumentyMagazynowe.IdKontrahenta = tbPozycjeSlownikow.Id INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id LEFT OUTER JOIN tbMagazyny AS tbMagazyny_1 ON tbDokumentyMagazynowe.IdMagazynu2 = tbMagazyny_1.Id"
		lObjSqlCommand.GroupBy = "GROUP BY tbDokumentyMagazynowe.Id, tbDokumentyMagazynowe.IdOkresu, tbDokumentyMagazynowe.RokMiesiac, tbDokumentyMagazynowe.NrKolejny, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.DataZdarzenia, tbDokumentyMagazynowe.TerminPlatnosci, tbDokumentyMagazynowe.NrDokumentu, tbDokumentyMagazynowe.Tresc, tbDokumentyMagazynowe.Ksiegi, tbDokumentyMagazynowe.IdRodzajuDokumentu, tbRodzajeDokumentowMagazynowych.Nazwa, tbRodzajeDokumentowMagazynowych.Sort, tbRodzajeDokumentowMagazynowych.Symbol, tbRodzajeDokumentowMagazynowych.IdTypu, tbRodzajeDokumentowMagazynowych.RodzajDok, tbDokumentyMagazynowe.IdMagazynu, tbMagazyny.Sort, tbMagazyny.Symbol, tbMagazyny.Nazwa, tbMagazyny.IdTypu,                tbDokumentyMagazynowe.IdMagazynu2, tbMagazyny_1.Sort, tbMagazyny_1.Symbol, tbMagazyny_1.Nazwa, tbMagazyny_1.IdTypu, tbDokumentyMagazynowe.IdKontrahenta, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.IdSlownika, tbPozycjeSlownikow.NrWSlowniku, tbPozycjeSlownikow.NrKontaValue, tbPozycjeSlownikow.NrKonta, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.Telefon, tbPozycjeSlownikow.Fax, tbPozycjeSlownikow.Email, tbDokumentyMagazynowe.DataDowoduDostawy, tbDokumentyMagazynowe.NrDowoduDostawy, tbDokumentyMagazynowe.Zatwierdzony, tbDokumentyMagazynowe.VatOd, tbPozycjeSlownikow.Vat"
		If Not IsNothing(mvarDokument) Then
			' The Id is concatenated as a number into the condition.
			lObjSqlCommand.WhereItems.Add("tbDokumentyMagazynowe.Id = " & mvarDokument.Id)
		Else
			' The filter writes its own conditions into the command; there is no fallback when
			' mvarFiltr is Nothing here.
			mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
		End If

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Tabela pozycji dokumentu magazynowego - tbPozycje"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbPozycje")
		' No grouping here: one row per position, and IdDokumentu is the key that ties each row to
		' its tbDokumenty parent.
		lObjSqlCommand.Command = "SELECT tbPozycjeDokumentowMagazynowych.Id, tbDokumentyMagazynowe.Id AS IdDokumentu, tbTowary.IdGrupyTowarow, tbGrupyTowarow.Nazwa AS NazwaGrupyTowarow, tbGrupyTowarow.Sort AS SortGrupyTowarow, tbPozycjeDokumentowMagazynowych.IdTowaru, tbTowary.UniId AS UniIdTowaru, tbTowary.Sort AS SortTowaru, tbTowary.Nazwa AS NazwaTowaru, tbTowary.ObslugaMagazynu, tbTowary.Pkwiu, tbTowary.OpisDod AS OpisDodTowaru, tbTowary.Waga AS WagaTowaru, tbPozycjeDokumentowMagazynowych.Ilosc, tbPozycjeDokumentowMagazynowych.IdJm, tbJm.Nazwa AS NazwaJm, tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbStawkiVat.Nazwa AS NazwaStawkiVat, tbStawkiVat.Stawka, tbPozycjeDokumentowMagazynowych.WrNetto, tbPozycjeDokumentowMagazynowych.WrVat, tbPozycjeDokumentowMagazynowych.WrBrutto, tbPozycjeDokumentowMagazynowych.IdPozycjiRef, tbTowary.Precyzja  "
		' The document chain is the preserved side of both RIGHT OUTER JOINs. A document with no
		' positions still yields one row, with NULL position, goods and group columns. The
		' magazyny, kind and contractor tables are joined without selecting columns, giving this
		' query the same table names as the tbDokumenty query.
		lObjSqlCommand.From = "FROM  tbGrupyTowarow RIGHT OUTER JOIN tbTowary ON tbGrupyTowarow.Id = tbTowary.IdGrupyTowarow RIGHT OUTER JOIN tbDokumentyMagazynowe INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id LEFT OUTER JOIN tbPozycjeSlownikow ON tbDokumentyMagazynowe.IdKontrahenta = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbPozycjeDokumentowMagazynowych ON tbDokumentyMagazynowe.Id = tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego LEFT OUTER JOIN tbJm ON tbPozycjeDokumentowMagazynowych.IdJm = tbJm.Id ON tbTowary.Id = tbPozycjeDokumentowMagazynowych.IdTowaru LEFT OUTER JOIN tbStawkiVat ON tbPozycjeDokumentowMagazynowych.IdStawkiVat = tbStawkiVat.Id LEFT OUTER JOIN tbMagazyny AS tbMagazyny_1 ON tbDokumentyMagazynowe.IdMagazynu2 = tbMagazyny_1.Id"
		' Same selection as the main table, so both tables cover the same set of documents.
		If Not IsNothing(mvarDokument) Then
			lObjSqlCommand.WhereItems.Add("tbDokumentyMagazynowe.Id = " & mvarDokument.Id)
		Else
			mvarFiltr.UpdateSqlCommand(lObjSqlCommand)
		End If

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		AddFormulaFields(eFieldsType.Nip)
		AddFormulaFields(eFieldsType.Kryteria)
		AddFormulaFields(eFieldsType.UserName)
	End Sub

	''' <summary>
	''' Returns the filter's text, or an empty string when there is no filter.
	''' </summary>
	Protected Overrides ReadOnly Property Kryteria() As String
		Get
			If Not IsNothing(mvarFiltr) Then
				Return mvarFiltr.ToText
			Else
				Return ""
			End If
		End Get
	End Property

	Protected Overrides ReadOnly Property Tytul As String
		Get
			If IsNothing(mvarDokument) Then
				Return "Dokumenty magazynowe"
			Else
				' Example: kind symbol "A", magazyn symbol "M1" and number "12" give "A M1/12".
				' RodzajDokumentu and Magazyn must both be set on the document.
				Return mvarDokument.RodzajDokumentu.Symbol & " " & mvarDokument.Magazyn.Symbol & "/" & mvarDokument.NrDokumentu
			End If

		End Get
	End Property


	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function

End Class
