''' <summary>
''' Builds account turnover-and-balance reports, and most classes here only choose a report name for
''' one of two bases. CBaseReportObrotySaldaAllAnal builds a SQL table listing accounts from
''' V_KONTA_ALL with three amount pairs from v_obroty_all_anal, plus an account table.
''' CBaseReportObrotySaldaDw builds no query and gives the report a DataSet from its caller. In both
''' bases TylkoZZapisami, and in the second also ObrNarBezBo, are read during table preparation, so
''' they must be set before it runs.
''' </summary>
Public Class CReportObrotySaldaSynt
	Inherits CBaseReportObrotySalda

	Friend Sub New(lObjFiltr As CFiltrObrotySalda)
		MyBase.New("ObrSaldaSynt", lObjFiltr)
	End Sub
End Class

Public Class CReportObrotySaldaAnal
	Inherits CBaseReportObrotySalda

	Friend Sub New(lObjFiltr As CFiltrObrotySalda)
		MyBase.New("ObrSaldaAnal", lObjFiltr)
	End Sub
End Class

Public Class CReportObrotySaldaSl
	Inherits CBaseReportObrotySalda

	Friend Sub New(lObjFiltr As CFiltrObrotySalda)
		MyBase.New("ObrSaldaSl", lObjFiltr)
	End Sub
End Class

Public Class CReportObrotySaldaAnalSum
	Inherits CBaseReportObrotySalda

	Friend Sub New(lObjFiltr As CFiltrObrotySalda)
		MyBase.New("ObrSaldaAnalSum", lObjFiltr)
	End Sub
End Class

Public Class CReportObrotySaldaAllAnal
	Inherits CBaseReportObrotySaldaAllAnal

	Friend Sub New(lObjFiltr As CFiltrObrotySalda)
		MyBase.New("ObrSaldaAllAnal", lObjFiltr)
	End Sub
End Class

Public MustInherit Class CBaseReportObrotySaldaAllAnal
	Inherits CBaseReport

	Private mvarFiltr As CFiltrObrotySalda
	''' <summary>
	''' When True, a selection formula hides rows whose amounts are all zero.
	''' </summary>
	Private mvarTylkoZZapisami As Boolean = False

	Friend Sub New(lStrReportName As String, lObjFiltr As CFiltrObrotySalda)
		MyBase.New(lStrReportName)
		mvarFiltr = lObjFiltr
	End Sub

	Protected Overrides Sub PrepareReportTables()
		Dim lCrTable As CReportTable

		Dim lObjSqlCommand As New CSqlCommand()

		'Main table
		lCrTable = New CReportTable("tbObrotySalda")
		' ISNULL turns missing amounts into 0, so an account with no movement still shows numeric
		' zeros.
		lObjSqlCommand.Command = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.IdParent, " & _
								 "V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, ISNULL(v_bo.KwotaWn, 0) AS BoWn," & _
								 " ISNULL(v_bo.KwotaMa, 0) AS BoMa, ISNULL(v_biezace.KwotaWn, 0) AS BiezaceWn, ISNULL(v_biezace.KwotaMa, 0) " & _
								 "AS BiezaceMa, ISNULL(v_nar.KwotaWn, 0) AS NarastajacoWn, ISNULL(v_nar.KwotaMa, 0) AS NarastajacoMa "
		' Joins three windows over v_obroty_all_anal, each outer on NrKontaValue so accounts
		' without matching rows are kept. v_nar sums months @RokMiesiacOd to @RokMiesiacDo
		' inclusive. v_biezace takes the rows of month @RokMiesiacDo, and v_bo those of month
		' @RokMiesiacOd.
		lObjSqlCommand.From = " FROM V_KONTA_ALL " & _
							"LEFT OUTER JOIN (SELECT NrKontaValue, Id, IdPozycjiSlownika, SUM(KwotaWn) AS KwotaWn, SUM(KwotaMa)" & _
							" AS KwotaMa FROM v_obroty_all_anal WHERE RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo " & _
							"GROUP BY NrKontaValue, Id, IdPozycjiSlownika) v_nar ON V_KONTA_ALL.NrKontaValue = v_nar.NrKontaValue LEFT OUTER JOIN " & _
							" (SELECT NrKontaValue, Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_anal WHERE " & _
							"RokMiesiac = @RokMiesiacDo) v_biezace ON V_KONTA_ALL.NrKontaValue = v_biezace.NrKontaValue LEFT OUTER JOIN " & _
							" (SELECT NrKontaValue, Id, IdPozycjiSlownika, KwotaWn, KwotaMa FROM v_obroty_all_anal WHERE " & _
							"RokMiesiac = @RokMiesiacOd) v_bo ON V_KONTA_ALL.NrKontaValue = v_bo.NrKontaValue "
		lObjSqlCommand.OrderBy = "ORDER BY V_KONTA_ALL.NrKontaValue"

		' Overwrites the caller's filter account kind before it amends the command, so the filter
		' gives analytical-all conditions here and keeps that value afterwards.
		mvarFiltr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
		mvarFiltr.UpdateSqlCommand(lObjSqlCommand)

		lCrTable.SqlCommand = lObjSqlCommand
		Tables.Add(lCrTable)

		'Konta table
		lCrTable = New CReportTable("tbKonta")
		' Loads the unfiltered list of all accounts, with NazwaKonta renamed to Nazwa.
		lCrTable.SqlCommand = New CSqlCommand("SELECT Id, IdParent, NrKonta, NrKontaValue, NazwaKonta AS Nazwa " & _
			"FROM V_KONTA_ALL", "", "")
		Tables.Add(lCrTable)

		' E.g. a row with only NarastajacoWn = 120 passes, while a row with all six amounts at 0
		' is hidden. False clears any formula set earlier.
		If TylkoZZapisami = True Then
			SelectionFormula = "{tbObrotySalda.BoWn} <> 0 or {tbObrotySalda.BoMa} <> 0 or {tbObrotySalda.BiezaceWn} <> 0 or {tbObrotySalda.BiezaceMa} <> 0 or {tbObrotySalda.NarastajacoWn} <> 0 or {tbObrotySalda.NarastajacoMa} <> 0"
		Else
			SelectionFormula = ""
		End If

		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		AddFormulaFields(eFieldsType.Kryteria)
	End Sub

	Protected Overrides ReadOnly Property Tytul As String
		Get
			Return "Obroty i salda kont okresu: " & mvarFiltr.Okres.ToText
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

	Friend Property TylkoZZapisami As Boolean
		Get
			Return mvarTylkoZZapisami
		End Get
		Set(value As Boolean)
			mvarTylkoZZapisami = value
		End Set
	End Property
End Class

Public Class CBaseReportObrotySaldaDw
	Inherits CBaseReport

	Private mvarFiltr As CFiltrObrotySalda
	''' <summary>
	''' Holds the supplied data. This class runs no query of its own and exposes the data through
	''' ReportDataSet.
	''' </summary>
	Private mvarDataSet As DataSet
	Private mvarTylkoZZapisami As Boolean = False
	Private mvarObrNarBezBo As Boolean = False

	Friend Sub New(lStrReportName As String, lObjFiltr As CFiltrObrotySalda, lObjDataSet As DataSet)
		MyBase.New(lStrReportName)
		mvarFiltr = lObjFiltr
		mvarDataSet = lObjDataSet
	End Sub

	Protected Overrides Sub PrepareReportTables()
		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		AddFormulaFields(eFieldsType.Kryteria)

		If TylkoZZapisami = True Then
			' Tests only the accumulated amounts: a row passes when WrNarWn or WrNarMa is
			' non-zero.
			SelectionFormula = "{tbObrotyiSalda.WrNarWn} <> 0 or {tbObrotyiSalda.WrNarMa} <> 0"
		Else
			SelectionFormula = ""
		End If

		' Each flag goes to the report as a decimal formula field, 1 for True and 0 for False.
		If ObrNarBezBo = True Then
			FormulaFields.Add(New CReportFormulaField("ShowObrNarBezBo", "1", CReportFormulaField.FieldType.Decimal))
		Else
			FormulaFields.Add(New CReportFormulaField("ShowObrNarBezBo", "0", CReportFormulaField.FieldType.Decimal))
		End If

		' BoSaldami is read from the filter, not from a property of this class.
		If mvarFiltr.BoSaldami = True Then
			FormulaFields.Add(New CReportFormulaField("BoSaldami", "1", CReportFormulaField.FieldType.Decimal))
		Else
			FormulaFields.Add(New CReportFormulaField("BoSaldami", "0", CReportFormulaField.FieldType.Decimal))
		End If
	End Sub

	Protected Overrides ReadOnly Property ReportDataSet As DataSet
		Get
			Return mvarDataSet
		End Get
	End Property

	Friend Property TylkoZZapisami As Boolean
		Get
			Return mvarTylkoZZapisami
		End Get
		Set(value As Boolean)
			mvarTylkoZZapisami = value
		End Set
	End Property

	Friend Property ObrNarBezBo As Boolean
		Get
			Return mvarObrNarBezBo
		End Get
		Set(value As Boolean)
			mvarObrNarBezBo = value
		End Set
	End Property

	Protected Overrides ReadOnly Property Tytul As String
		Get
			Return "Obroty i salda kont okresu: " & mvarFiltr.Okres.ToText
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

Public Class CReportObrotySaldaDwAnal
	Inherits CBaseReportObrotySaldaDw

	Friend Sub New(lObjFiltr As CFiltrObrotySalda, lObjDataSet As DataSet)
		MyBase.New("ObrSaldaDwAnal", lObjFiltr, lObjDataSet)
	End Sub
End Class

Public Class CReportObrotySaldaDwSynt
	Inherits CBaseReportObrotySaldaDw

	Friend Sub New(lObjFiltr As CFiltrObrotySalda, lObjDataSet As DataSet)
		MyBase.New("ObrSaldaDwSynt", lObjFiltr, lObjDataSet)
	End Sub
End Class

Public Class CReportObrotySaldaDwAll
	Inherits CBaseReportObrotySaldaDw

	Friend Sub New(lObjFiltr As CFiltrObrotySalda, lObjDataSet As DataSet)
		MyBase.New("ObrSaldaDwAll", lObjFiltr, lObjDataSet)
	End Sub
End Class
