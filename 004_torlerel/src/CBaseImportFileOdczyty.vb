' Turns a semicolon-separated reading file into meter readings and copies them onto a settlement's
' meter indications. LoadFile reads the whole file named in ImportParams, decodes it and splits it
' into lines. CreateRowsCollection then passes each line's fields to the subclass's
' IsValidOrgFileRow and GetFileRow, storing accepted rows in FileRows and rejected ones as
' warnings in InfoList. UpdateRozliczenie matches every indication against those rows through
' StanAkt, so LoadFile must run first. Subclasses that know only a meter number fill in the ids
' through the database lookup in GetRowByNrMiernika.
Imports VB = Microsoft.VisualBasic
Imports System.Text

Public MustInherit Class CBaseImportFileOdczyty

	Private mvarImportParams As CImportOdczytyParams

	''' <summary>
	''' Holds the CImportFileOdczytyRow objects accepted by CreateRowsCollection, in file order;
	''' StanAkt searches it in that order.
	''' </summary>
	Protected mvarFileRows As New Collection

	Private mvarFileRowsText() As String
	Protected mvarData As Date

	Private mvarInfoList As Collection

	''' <summary>
	''' Counts indications given a reading by UpdateRozliczenie; LoadFile sets it back to zero.
	''' </summary>
	Private mvarIloscZaktualizowanychMiernikow As Integer = 0

	''' <summary>
	''' Code page used by GetFileText to decode the raw bytes; subclasses may change it.
	''' </summary>
	Protected CodePage As ECodePage = ECodePage.WIN_1250


	Enum ECodePage
		WIN_1250 = 1250
	End Enum

	Public Sub New()
		mvarInfoList = New Collection
	End Sub


	Protected MustOverride Function IsValidOrgFileRow(ByVal lOrgFileRow() As String, lIntNrWiersza As Integer) As CRet

	Protected Overridable Function IsValidFile() As CRet
		Return New CRet
	End Function

	''' <summary>
	''' Any decoding failure yields an empty string, which LoadFile then reports as a file without
	''' entries.
	''' </summary>
	Protected Overridable Function GetFileText(lByteArray() As Byte) As String
		Try
			Return System.Text.Encoding.GetEncoding(CodePage).GetString(lByteArray)
		Catch ex As Exception
			Return ""
		End Try
	End Function

	''' <summary>
	''' Splits on CRLF only, so a file with bare LF line ends comes back as one row; returns Nothing
	''' on failure.
	''' </summary>
	Protected Overridable Function GetFileRows(lStrFileText As String) As String()
		Try
			Return VB.Split(lStrFileText, vbCrLf)
		Catch ex As Exception
			Return Nothing
		End Try
	End Function
	Protected MustOverride Function GetFileRow(lOrgFileRow() As String, lIntNrWiersza As Integer) As CImportFileOdczytyRow

	Friend Function LoadFile() As CRet
		Dim lFile As IO.FileStream = Nothing
		Dim lFileBytes() As Byte
		Dim lReadBytes As Integer = 0
		Dim lBytesToRead As Integer = 0
		Dim lData As String = ""

		Dim lRet As New CRet(False)

		mvarIloscZaktualizowanychMiernikow = 0

		Try
			lFile = IO.File.OpenRead(ImportParams.File)
			' Buffer sized to the whole file, and the single Read below is checked against that
			' length; an empty file gives an empty buffer and ends in the no-entries message.
			ReDim lFileBytes(lFile.Length - 1)
			lBytesToRead = lFile.Length
			lReadBytes = lFile.Read(lFileBytes, 0, lBytesToRead)
			lFile.Close()

			If lReadBytes = lBytesToRead Then

				lData = GetFileText(lFileBytes)

				' All double quotes are dropped, so quoted fields arrive bare, and a semicolon
				' inside quotes still splits the field.
				lData = lData.Replace("""", "")

				If VB.Len(lData) > 0 Then

					' One trailing CRLF is cut so the last line does not become an empty row; e.g.
					' "A;B" & vbCrLf yields one row, not two.
					If VB.Right(lData, 2) = vbCrLf Then
						lData = VB.Left(lData, VB.Len(lData) - 2)
					End If

					mvarFileRowsText = GetFileRows(lData)

					lRet = CreateRowsCollection(mvarFileRowsText)

				Else
					lRet = New CRet(False, "Brak pozycji w pliku.")
				End If

			Else
				lRet = New CRet(False, "Nie można przeczytać zawartości pliku.")
			End If

		Catch ex As Exception
			' The stream is closed here as well because the Try has no Finally.
			If lFile IsNot Nothing Then lFile.Close()
			lRet = New CRet(False, ex.Message)
		End Try

		Return lRet

	End Function

	Private Function CreateRowsCollection(ByVal lFileRows() As String) As CRet
		Dim lRes As New CRet
		Dim lFileRow As String = ""
		Dim lSplitStringRow() As String
		Dim lIntNrWiersza As Integer
		Dim lBlnJestPoprawny As Boolean = False

		For lIntNrWiersza = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

			lFileRow = lFileRows(lIntNrWiersza)

			lSplitStringRow = VB.Split(lFileRow, ";")

			' Row numbers passed on are one-based, so index 0 is reported as row 1.
			lRes = IsValidOrgFileRow(lSplitStringRow, lIntNrWiersza + 1)

			' A rejected row is not fatal: it becomes a warning and the loop goes on.
			If lRes.BResult Then
				FileRows.Add(GetFileRow(lSplitStringRow, lIntNrWiersza + 1))
				lBlnJestPoprawny = True
			Else
				InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, lRes(0)))
			End If

		Next

		' One accepted row is enough for success; if none was accepted, the failed result of the
		' last row's check is returned.
		If lBlnJestPoprawny Then
			lRes = New CRet
		End If

		Return lRes
	End Function

	''' <summary>
	''' Writes each imported reading into the matching indication of every document, collecting
	''' warnings in InfoList, then refreshes the document's positions.
	''' </summary>
	Friend Function UpdateRozliczenie(ByVal lObjRozliczenie As CRozliczenie) As CRet
		Dim lRes As New CRet
		Dim lObjDokument As CDokumentRozliczenia
		Dim lObjWskazanie As CWskazanieMiernika
		Dim lStanAkt As Decimal = 0

		For Each lObjDokument In lObjRozliczenie.Dokumenty
			For Each lObjWskazanie In lObjDokument.WskazaniaMiernikow

				lStanAkt = StanAkt(lObjDokument.Lokal.Budynek.Id, lObjDokument.Lokal.Id, lObjDokument.PlatnikLokalu.Platnik.Id, lObjWskazanie.Miernik.Id)

				' StanAkt returns -1 when no row matches; a negative value read from the file is
				' treated the same way.
				If lStanAkt >= 0 Then
					' A reading below or equal to the previous one only raises a warning; it is
					' still written and counted.
					If lStanAkt < lObjWskazanie.StanPoprzedni Then
						InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Stan akualny miernika: " & lObjWskazanie.Miernik.TypMiernika.Symbol & " " & lObjWskazanie.Miernik.NrMiernika & " w lokalu nr: " & lObjDokument.Lokal.NrLokalu & " jest mniejszy niż stan poprzedni!"))
					End If
					If lStanAkt = lObjWskazanie.StanPoprzedni Then
						InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Stan akualny miernika: " & lObjWskazanie.Miernik.TypMiernika.Symbol & " " & lObjWskazanie.Miernik.NrMiernika & " w lokalu nr: " & lObjDokument.Lokal.NrLokalu & " jest taki sam jak stan poprzedni!"))
					End If

					lObjWskazanie.StanAktualny = lStanAkt
					mvarIloscZaktualizowanychMiernikow += 1
				Else
					InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak wskazań dla miernika: " & lObjWskazanie.Miernik.TypMiernika.Symbol & " " & lObjWskazanie.Miernik.NrMiernika & " w lokalu: " & lObjDokument.Lokal.Budynek.Nazwa & " " & lObjDokument.Lokal.NrLokalu))
				End If

			Next
			' Called once per document after all its indications have been processed.
			lObjDokument.RefreshPozycje()
		Next

		Return lRes

	End Function
	''' <summary>
	''' Linear scan of FileRows matching building, premises and meter ids; the first match wins, so
	''' later duplicates in the file are ignored.
	''' </summary>
	Private Function StanAkt(ByVal lIdBudynku As Integer, ByVal lIdLokalu As Integer, ByVal lIdPlatnika As Integer, ByVal lIdMiernika As Integer) As Decimal
		Dim lRet As Decimal = -1
		Dim lOdczytRow As CImportFileOdczytyRow

		For Each lOdczytRow In mvarFileRows
			If lOdczytRow.IdBudynku = lIdBudynku And lOdczytRow.IdLokalu = lIdLokalu And lOdczytRow.IdMiernika = lIdMiernika Then
				lRet = lOdczytRow.StanAkt
				Exit For
			End If
		Next

		Return lRet
	End Function

	''' <summary>
	''' Finds the active premises-meter link by meter number, with quotes doubled before the number
	''' goes into the SQL text, and uses only the first result row. If nothing is found, the row
	''' keeps zero ids and an empty symbol.
	''' </summary>
	Protected Function GetRowByNrMiernika(ByVal lStrNrMiernika As String) As CImportFileOdczytyRow
		Dim lOdczytRow As New CImportFileOdczytyRow
		Dim lMiernik As New CMiernikLokalu
		Dim lSqlCmd As New CSqlCommand
		Dim lDTable As DataTable
		Dim lIdMiernikaLokalu As Integer = 0

		lSqlCmd.Command = "SELECT tbMiernikiLokali.Id "
		lSqlCmd.From = "FROM  tbMierniki INNER JOIN tbMiernikiLokali ON tbMierniki.Id = tbMiernikiLokali.IdMiernika"
		lSqlCmd.WhereItems.Add("tbMierniki.NrMiernika = '" & VB.Replace(lStrNrMiernika, "'", "''") & "'")
		lSqlCmd.WhereItems.Add("tbMiernikiLokali.Aktywny = " & CApp.YesNo.Yes & "")


		lDTable = ObjApp.Db.GetDataTable(lSqlCmd)

		If lDTable.Rows.Count > 0 Then
			lIdMiernikaLokalu = lDTable.Rows(0).Item("Id")
			lMiernik = New CMiernikLokalu(lIdMiernikaLokalu)

			If lMiernik.Id > 0 Then
				lOdczytRow.NrMiernika = lStrNrMiernika
				lOdczytRow.SymbolEw = ObjApp.Ewidencja.Symbol
				' Building and premises come from the link's parent, which must be a CLokal for
				' the cast to succeed.
				lOdczytRow.IdBudynku = CType(lMiernik.Parent, CLokal).Budynek.Id
				lOdczytRow.IdLokalu = CType(lMiernik.Parent, CLokal).Id
				lOdczytRow.IdMiernika = lMiernik.Miernik.Id
			End If

		End If

		lDTable = Nothing
		Return lOdczytRow


	End Function

	Public ReadOnly Property IloscZaktualizowanychMiernikow As Integer
		Get
			Return mvarIloscZaktualizowanychMiernikow
		End Get
	End Property
	Friend ReadOnly Property FileRows As Collection
		Get
			Return mvarFileRows
		End Get
	End Property

	Friend Property ImportParams As CImportOdczytyParams
		Get
			Return mvarImportParams
		End Get
		Set(ByVal Value As CImportOdczytyParams)
			mvarImportParams = Value
		End Set
	End Property

	Friend Property InfoList As Collection
		Get
			Return mvarInfoList
		End Get
		Set(value As Collection)
			mvarInfoList = value
		End Set
	End Property

End Class

Public Class CImportFileOdczytyRow
	Public SymbolEw As String = ""
	Public IdBudynku As Integer = 0
	Public IdLokalu As Integer = 0
	Public IdMiernika As Integer = 0
	Public StanAkt As Decimal = 0
	Public NrMiernika As String = ""
End Class
