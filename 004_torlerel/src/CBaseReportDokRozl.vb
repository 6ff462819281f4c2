''' <summary>
''' Builds a five-table report for one tbRozliczenia record: the settlement header, its documents,
''' their positions, meter readings, the settlement's components and the lokale involved. Every
''' query is bound to the settlement's Id, so a settlement must always be supplied. An optional
''' single document narrows the documents, positions, readings and lokale tables, but not the header
''' or components. The recipient scope narrows only the documents table. Tytul is the document
''' number in single-document mode and the settlement name otherwise. Three area-name labels from
''' configuration are added as formula fields after the tables.
''' </summary>
Public Class CBaseReportDokRozl
	Inherits CBaseReport

	''' <summary>
	''' Nothing means the report covers every document of the settlement.
	''' </summary>
	Protected mvarDokumentRozliczenia As CDokumentRozliczenia
	Protected mvarRozliczenie As CRozliczenie
	''' <summary>
	''' The initializer is overwritten by the constructor, which always receives an explicit scope.
	''' </summary>
	Protected mvarZakresOdbiorcow As CApp.EZakresOdbiorcow = CApp.EZakresOdbiorcow.All

	''' <summary>
	''' lRozliczenie must not be Nothing, since PrepareReportTables and Tytul read its Id and Nazwa
	''' without a check.
	''' </summary>
	Public Sub New(lStrReportName As String, lRozliczenie As CRozliczenie, lDokumentRozliczenia As CDokumentRozliczenia, lZakresOdbiorcow As CApp.EZakresOdbiorcow)
		MyBase.New(lStrReportName)
		mvarDokumentRozliczenia = lDokumentRozliczenia
		mvarRozliczenie = lRozliczenie
		mvarZakresOdbiorcow = lZakresOdbiorcow
	End Sub

	Protected Overrides Sub PrepareReportTables()
#Region "Table tbRozliczenia"
		Dim lObjSqlCommand As New CSqlCommand()
		Dim lObjTable As New CReportTable("tbRozliczenia")

		' Returns at most one row: the settlement with its type and period columns.
		lObjSqlCommand.Command = "SELECT R.Id, R.Nazwa AS NazwaRozliczenia, R.Opis, R.IdTypuRozliczenia, TR.Nazwa AS NazwaTypuRozliczenia, TR.Typ, " &
								 "R.IdOkresu, O.RokMiesiac, O.Nazwa AS NazwaOkresu, R.DataRozliczenia, R.DataOd, R.DataDo, " &
								 "TR.ObInfEnCieplna, TR.ObInfEnCieplnaKontaktyDoOrg, TR.ObInfEnCieplnaWww, TR.ObInfEnCieplnaProcedury"
		' A settlement whose type or period row is missing yields an empty header table.
		lObjSqlCommand.From = "FROM tbRozliczenia R INNER JOIN tbTypyRozliczen TR ON R.IdTypuRozliczenia = TR.Id " &
							  "INNER JOIN tbOkresy O ON R.IdOkresu = O.Id"
		lObjSqlCommand.WhereItems.Add("R.Id = " & mvarRozliczenie.Id)

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Tabela dokumentow rozliczen"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbDokumenty")

		' One row per settlement document, carrying the lokal, building and payer columns the
		' layout prints beside the amounts.
		lObjSqlCommand.Command = "SELECT DR.Id, DR.IdOkresu, O.RokMiesiac, O.Nazwa AS NazwaOkresu, DR.NrKolejny, DR.NrDokumentu, DR.DataDokumentu, DR.TerminPlatnosci, DR.Ksiegi, DR.IdRozliczenia, DR.DataOd, DR.DataDo, DR.IloscDni, " &
								 "DR.IdLokalu, TL.Nazwa AS NazwaTypuLokalu, B.Nazwa AS NazwaBudynku, B.Ulica AS UlicaBudynku, L.NrLokalu, " &
								 "DR.IdPlatnikaLokalu, PL.IdPlatnika, PL.IdWlasciciela, PS.Nazwa AS NazwaPlatnika, PS.Ulica AS UlicaPlatnika, PS.Poczta AS PlatnikaPoczta, PS.Vat AS VatPlatnika, " &
								 "DR.WrNetto, DR.WrVat, DR.WrBrutto, DR.WrZaliczkiNetto, DR.WrZaliczkiVat, DR.WrZaliczkiBrutto, " &
								 "DR.WrRoznicNetto, DR.WrRoznicVat, DR.WrRoznicBrutto, DR.WrRazemNetto, DR.WrRazemVat, DR.WrRazemBrutto, DR.InnaDataOdDo"
		' The LEFT join keeps documents whose payer has no tbPozycjeSlownikow entry, leaving the
		' PS columns NULL.
		lObjSqlCommand.From = "FROM tbDokumentyRozliczen DR INNER JOIN tbLokale L ON DR.IdLokalu = L.Id " &
							  "INNER JOIN tbPlatnicyLokali PL ON DR.IdPlatnikaLokalu = PL.Id " &
							  "INNER JOIN tbTypyLokali TL ON L.IdTypuLokalu = TL.Id " &
							  "INNER JOIN tbBudynki B ON L.IdBudynku = B.Id INNER JOIN tbOkresy O ON DR.IdOkresu = O.Id " &
							  "LEFT OUTER JOIN tbPozycjeSlownikow PS ON PL.IdPlatnika = PS.Id"
		lObjSqlCommand.WhereItems.Add("DR.IdRozliczenia = " & mvarRozliczenie.Id)
		If Not IsNothing(mvarDokumentRozliczenia) Then
			lObjSqlCommand.WhereItems.Add("DR.Id = " & mvarDokumentRozliczenia.Id)
		End If
		' Only TylkoOdbiorcyWydrukow adds a condition. Rows with no PS match have NULL here and
		' are dropped by it. The positions, readings and lokale tables are not narrowed this way,
		' so they may still hold rows for documents removed here.
		If mvarZakresOdbiorcow = CApp.EZakresOdbiorcow.TylkoOdbiorcyWydrukow Then
			lObjSqlCommand.WhereItems.Add("PS.EmailSendOplaty = " & CApp.YesNo.No)
		End If


		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Table tbPozycje"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbPozycje")

		' PDR.IdDokumentuRozliczenia is aliased IdDokumentu so it matches the key name used by
		' tbDokumenty.
		lObjSqlCommand.Command = "SELECT PDR.Id, PDR.OwnerId, DR.IdRozliczenia, PDR.IdDokumentuRozliczenia AS IdDokumentu, " &
								 "PDR.IdSkladnika, SK.Nazwa AS NazwaSkladnika, SK.Sort AS SortSkladnika, SK.Pkwiu, " &
								 "PDR.IdJm, JM.Nazwa AS NazwaJm, " &
								 "PDR.IdStawkiVat, STV.Nazwa AS NazwaStawkiVat, STV.Stawka AS StawkaStawkiVat, " &
								 "PDR.Ilosc, PDR.CenaNetto, PDR.WrNetto, PDR.WrVat, PDR.WrBrutto, " &
								 "PDR.WrZaliczkiNetto, PDR.WrZaliczkiVat, PDR.WrZaliczkiBrutto, " &
								 "PDR.IloscRoznic, PDR.WrRoznicNetto, PDR.WrRoznicVat, PDR.WrRoznicBrutto, PDR.InnaDataOdDo, PDR.DataOd, PDR.DataDo, PDR.ObInfEnCieplnaPopOkrDane, " &
								 "PDR.ObInfEnCieplnaPopOkrIlosc, PDR.ObInfEnCieplnaIloscObliczeniowa, PDR.ObInfEnCieplnaIlosc"

		' All joins are INNER, so a position whose component, unit, VAT rate or document row is
		' missing is left out.
		lObjSqlCommand.From = "FROM tbPozycjeDokumentowRozliczen AS PDR INNER JOIN " &
							  "tbSkladniki AS SK ON PDR.IdSkladnika = SK.Id INNER JOIN " &
							  "tbJm AS JM ON PDR.IdJm = JM.Id INNER JOIN " &
							  "tbStawkiVat AS STV ON PDR.IdStawkiVat = STV.Id INNER JOIN " &
							  "tbDokumentyRozliczen AS DR ON PDR.IdDokumentuRozliczenia = DR.Id"

		lObjSqlCommand.WhereItems.Add("DR.IdRozliczenia = " & mvarRozliczenie.Id)
		If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("PDR.IdDokumentuRozliczenia = " & mvarDokumentRozliczenia.Id)

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Tabela wskazań dla dokumentów rozliczeń"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbWskazaniaMiernikow")

		' The printed Wskaznik is the stored value times WspWyrownawczy, cast to four decimals.
		' For example, 2.5 × 1.1 = 2.75 gives 2.7500.
		lObjSqlCommand.Command = "SELECT WM.Id, WM.IdDokumentuRozliczenia, DR.IdRozliczenia, WM.IdMiernika, M.IdTypuMiernika, TM.Symbol AS SymbolTypuMiernika, TM.Nazwa AS NazwaTypuMiernika, " &
								"M.NrMiernika, WM.IdJm, JM.Nazwa AS NazwaJm, WM.StanPoprzedni, WM.StanAktualny, CAST(WM.Wskaznik * WM.WspWyrownawczy AS DECIMAL(14, 4)) AS Wskaznik, WM.Ilosc"
		lObjSqlCommand.From = "FROM tbWskazaniaMiernikow WM INNER JOIN tbDokumentyRozliczen DR ON WM.IdDokumentuRozliczenia = DR.Id INNER JOIN " &
								"tbMierniki M ON WM.IdMiernika = M.Id INNER JOIN tbTypyMiernikow TM ON M.IdTypuMiernika = TM.Id INNER JOIN " &
								 "tbJm JM ON WM.IdJm = JM.Id"
		' These column names are unqualified and resolve only while exactly one joined table has
		' such a column. Adding one to another joined table would make the query ambiguous.
		lObjSqlCommand.WhereItems.Add("IdRozliczenia = " & mvarRozliczenie.Id)
		If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("IdDokumentuRozliczenia = " & mvarDokumentRozliczenia.Id)

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Table tbSkladnikiRozliczen"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbSkladnikiRozliczen")

		lObjSqlCommand.Command = "SELECT SR.Id, SR.OwnerId, SR.IdRozliczenia, SR.IdSkladnika, S.Nazwa AS NazwaSkladnika, " &
								 "SR.IdJm AS IdJmSkladnika, JMS.Nazwa AS NazwaJmSkladnika, JMS.Typ AS TypJmSkladnika, SR.NazwaRoznicUjemnych, SR.NazwaRoznicDodatnich, " &
								 "SR.LiczCene, SR.NazwaPozycji, SR.InnaDataOdDo, SR.DataOd, SR.DataDo, SR.ObInfEnCieplna," &
								 "SR.ObInfEnCieplnaIloscDost,SR.ObInfEnCieplnaIloscDostIdJm,JM.Nazwa AS ObInfEnCieplnaIloscDostJmNazwa, " &
								 "SR.ObInfEnCieplnaIloscNaM2, SR.ObInfEnCieplnaIloscOdczyt, SR.ObInfEnCieplnaPowierzchnia, " &
								 "SR.ObInfEnCieplnaWrKoszt, SR.ObInfEnCieplnaWrKosztM2, SR.ObInfEnCieplnaWrZakupSt, SR.ObInfEnCieplnaWrZakupZm, " &
								 "SR.ObInfEnCieplnaWspolczynniki, SR.ObInfEnCieplnaIloscObliczeniowa"

		' The LEFT join allows ObInfEnCieplnaIloscDostIdJm to be empty. The unit in SR.IdJm,
		' joined as JMS, is required.
		lObjSqlCommand.From = "FROM tbSkladnikiRozliczen SR INNER JOIN tbSkladniki S ON SR.IdSkladnika=S.Id  LEFT JOIN " &
							 "tbJm JM ON SR.ObInfEnCieplnaIloscDostIdJm=JM.Id " &
							  "INNER JOIN tbJm JMS ON SR.IdJm = JMS.Id"

		' Components belong to the settlement as a whole, so this table is never narrowed to a
		' single document.
		lObjSqlCommand.WhereItems.Add("SR.IdRozliczenia = " & mvarRozliczenie.Id)

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region

#Region "Tabela lokali"
		lObjSqlCommand = New CSqlCommand()
		lObjTable = New CReportTable("tbLokale")
		' DISTINCT is needed because a lokal appearing in several documents of the settlement
		' would otherwise repeat. With it, each lokal appears once.
		lObjSqlCommand.Command = "SELECT DISTINCT tbLokale.Id, tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.IloscOsob, tbLokale.Udzial, tbLokale.PowierzchniaDod2"
		lObjSqlCommand.From = "FROM  tbLokale INNER JOIN V_DOKUMENTY_ROZLICZEN ON tbLokale.Id = V_DOKUMENTY_ROZLICZEN.IdLokalu"
		lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.IdRozliczenia = " & mvarRozliczenie.Id)
		If Not IsNothing(mvarDokumentRozliczenia) Then lObjSqlCommand.WhereItems.Add("V_DOKUMENTY_ROZLICZEN.Id = " & mvarDokumentRozliczenia.Id)

		lObjTable.SqlCommand = lObjSqlCommand
		Tables.Add(lObjTable)
#End Region
		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		AddFormulaFields(eFieldsType.UserName)

		' Each configured area name gets a trailing colon, so the layout can print it directly as
		' a label.
		FormulaFields.Add(New CReportFormulaField("NazwaPowierzchni", MdlMain.ObjApp.Config.NazwaPowierzchni & ":"))
		FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod", MdlMain.ObjApp.Config.NazwaPowierzchniDod & ":"))
		FormulaFields.Add(New CReportFormulaField("NazwaPowierzchniDod2", MdlMain.ObjApp.Config.NazwaPowierzchniDod2 & ":"))
	End Sub

	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function

	Protected Overrides ReadOnly Property Tytul As String
		Get
			' In single-document mode the title is the document number; otherwise it is the
			' settlement name.
			If Not IsNothing(mvarDokumentRozliczenia) Then
				Return mvarDokumentRozliczenia.NrDokumentu
			Else
				Return mvarRozliczenie.Nazwa
			End If
		End Get
	End Property
End Class
