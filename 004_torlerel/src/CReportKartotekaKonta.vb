''' <summary>
''' Declares account-card reports that differ only in the report name passed to their base, plus one
''' standalone report of settlement entries for one dictionary item over a period range. Of the
''' name-only subclasses, only CReportKartotekaKontaRk changes the title, building it from the
''' filter's account name. The standalone report builds its own query from a dictionary item, a
''' start and end period and an optional list of accounts. Whether accounts are given also switches
''' its title.
''' </summary>
Public Class CReportKartotekaKontaRk
	Inherits CBaseReportKartotekaKonta

	Friend Sub New(lObjFiltr As CFiltrKartotekaKonta)
		MyBase.New("KartKontaD", lObjFiltr)
	End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            ' This reads mvarFiltr.FiltrKonto.Konto, so the filter must carry an account.
            Return "Raport kasowy: " & mvarFiltr.FiltrKonto.Konto.Nazwa
        End Get
    End Property

End Class

Public Class CReportKartotekaKontaD
	Inherits CBaseReportKartotekaKonta

	Friend Sub New(lObjFiltr As CFiltrKartotekaKonta)
		MyBase.New("KartKontaD", lObjFiltr)
	End Sub

End Class

Public Class CReportKartotekaKontaZ
	Inherits CBaseReportKartotekaKonta

	Friend Sub New(lObjFiltr As CFiltrKartotekaKonta)
		MyBase.New("KartKontaZ", lObjFiltr)
	End Sub

End Class

Public Class CReportKartotekaKontaO
	Inherits CBaseReportKartotekaKonta

	Friend Sub New(lObjFiltr As CFiltrKartotekaKonta)
		MyBase.New("KartKontaO", lObjFiltr)
	End Sub

End Class

Public Class CReportKartotekaKontaWl
	Inherits CBaseReportKartotekaKonta

	Friend Sub New(lObjFiltr As CFiltrKartotekaKonta)
		MyBase.New("KartKontaWl", lObjFiltr)
	End Sub

End Class

Public Class CReportKartotekaKontaPozaD
	Inherits CBaseReportKartotekaKontaPoza

	Friend Sub New(lObjFiltr As CFiltrKartotekaKontaPoza)
		MyBase.New("KartKontaPozaD", lObjFiltr)
	End Sub
End Class

Public Class CReportKartotekaKontaPozaZ
	Inherits CBaseReportKartotekaKontaPoza

	Friend Sub New(lObjFiltr As CFiltrKartotekaKontaPoza)
		MyBase.New("KartKontaPozaZ", lObjFiltr)
	End Sub
End Class

Public Class CReportKartotekaKontaPozaO
	Inherits CBaseReportKartotekaKontaPoza

	Friend Sub New(lObjFiltr As CFiltrKartotekaKontaPoza)
		MyBase.New("KartKontaPozaO", lObjFiltr)
	End Sub
End Class

Public Class CReportKartotekaKontKsWlAll
	Inherits CBaseReport

	''' <summary>
	''' Its Id filters the entries, and its name, street and post fields become formula fields.
	''' </summary>
	Private mvarPozycjaSlownika As CPozycjaSlownika
	''' <summary>
	''' Optional. Nothing or an empty collection means no account restriction.
	''' </summary>
	Private mvarCollKonta As Collection
	Private mvarOkresOd As COkres
	Private mvarOkresDo As COkres

	Friend Sub New(lObjPozycjaSlownika As CPozycjaSlownika, lObjOkresOd As COkres, lObjOkresDo As COkres,
				   Optional lObjCollKonta As Collection = Nothing)
		MyBase.New("KartotekaKontKsWlAll")
		mvarPozycjaSlownika = lObjPozycjaSlownika
		mvarOkresOd = lObjOkresOd
		mvarOkresDo = lObjOkresDo
		mvarCollKonta = lObjCollKonta
	End Sub

	Protected Overrides Sub PrepareReportTables()
		Dim lCrTable As CReportTable

		Dim lObjSqlCommand As New CSqlCommand()
		Dim lObjObjKonto As CKonto = Nothing
		Dim lStrWhere As String = ""

		'Main table
		lCrTable = New CReportTable("tbMainTable")
        ' Status is 'K' when Ksiegi is 1 and 'B' for any other value, including null.
        lObjSqlCommand.Command = "SELECT tbDokumenty.Id AS IdDokumentu, tbZapisy.IdOkresu, tbZapisy.RokMiesiac, " &
								 "tbOkresy.Nazwa AS NazwaOkresu, tbDokumenty.IdRejestru, tbRejestryDokumentow.Nazwa AS NazwaRejestru, " &
								 "tbDokumenty.NrKolejny, tbDokumenty.DataWprowadzenia, tbDokumenty.DataDokumentu, " &
								 "tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS " &
								 "NrKsiegowy, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbDokumenty.Ksiegi, CASE tbDokumenty.Ksiegi " &
								 "WHEN 1 THEN 'K' ELSE 'B' END AS Status, tbPozycjeDokumentow.Opis, tbZapisy.Id AS IdZapisu, tbZapisy.IdZapisuP, " &
								 "tbZapisy.NrKontaValue, tbZapisy.IdKonta, tbZapisy.IdPozycjiSlownika, tbZapisy.KwotaWn, tbZapisy.KwotaMa, " &
								 "tbZapisy.KontaP, tbZapisy.IdPozycjiDokumentu, tbKonta.NrKonta AS tbKontaNrKonta, tbKonta_1.Nazwa AS tbKontaNazwa"
		' tbKonta_1 is matched on the first five characters of the entry's NrKontaValue and
		' supplies tbKontaNazwa. The join is outer, so an entry with no such account keeps a null
		' name.
		lObjSqlCommand.From = "FROM  tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN " &
							  "tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru =" &
							  " tbRejestryDokumentow.Id INNER JOIN tbOkresy ON tbZapisy.IdOkresu = tbOkresy.Id INNER JOIN tbKonta ON tbZapisy.IdKonta = " &
							  "tbKonta.Id LEFT OUTER JOIN tbKonta AS tbKonta_1 ON LEFT(tbZapisy.NrKontaValue, 5) = tbKonta_1.NrKontaValue"
		lObjSqlCommand.OrderBy = "ORDER BY tbDokumenty.RokMiesiac, tbDokumenty.DataDokumentu, tbDokumenty.IdRejestru, tbDokumenty.NrKolejny, " &
								 "tbDokumenty.Ksiegi, tbDokumenty.Id"
		lObjSqlCommand.WhereItems.Add("tbZapisy.IdPozycjiSlownika = " & mvarPozycjaSlownika.Id)
		' Both RokMiesiac bounds are inclusive.
		lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac >= " & mvarOkresOd.RokMiesiac)
		lObjSqlCommand.WhereItems.Add("tbZapisy.RokMiesiac <= " & mvarOkresDo.RokMiesiac)
		' Only entries posted to accounts flagged as settlement accounts are included.
		lObjSqlCommand.WhereItems.Add("tbKonta.Rozrachunkowe = 1")

		If IsNothing(mvarCollKonta) = False Then
			If mvarCollKonta.Count > 0 Then
				For Each lObjObjKonto In mvarCollKonta
					' Builds one OR chain from the first five characters of each account, e.g.
					' values starting 20101 and 20202 give "LEFT(tbZapisy.NrKontaValue,5) = 20101
					' OR LEFT(tbZapisy.NrKontaValue,5) = 20202". IIf leaves out the OR before the
					' first term, and the prefix goes in unquoted.
					lStrWhere = lStrWhere & IIf(lStrWhere = "", "", " OR ") & "LEFT(tbZapisy.NrKontaValue,5) = " &
								Left(lObjObjKonto.NrKontaValue, 5)
				Next lObjObjKonto
				' The parentheses keep the OR chain as a single condition beside the other WHERE
				' items.
				lObjSqlCommand.WhereItems.Add("(" & lStrWhere & ")")
            End If
		End If

		lCrTable.SqlCommand = lObjSqlCommand
		Tables.Add(lCrTable)


		AddFormulaFields(eFieldsType.NaglowekStopka)
		AddFormulaFields(eFieldsType.Tytul)
		FormulaFields.Add(New CReportFormulaField("KontrahentNazwa", mvarPozycjaSlownika.Nazwa))
		FormulaFields.Add(New CReportFormulaField("KontrahentUlica", mvarPozycjaSlownika.Ulica))
		FormulaFields.Add(New CReportFormulaField("KontrahentPoczta", mvarPozycjaSlownika.Poczta))

		' Passes the month of the opening-balance period from the application's period list as a
		' decimal field.
		FormulaFields.Add(New CReportFormulaField("RokMiesiacBo", ObjApp.Okresy.ItemBo.RokMiesiac, CReportFormulaField.FieldType.Decimal))
     
    End Sub

	Protected Overrides ReadOnly Property Tytul As String
		Get
			' If any accounts are given, the collective heading is used. Otherwise the heading
			' shows the start period's year with month 01 and the end period's name.
			If IsNothing(mvarCollKonta) = False Then
				If mvarCollKonta.Count > 0 Then
					Return "Kartoteki zbiorczo"
                End If
            End If
			Return "Zestawienie obciążeń i wpłat od: " & mvarOkresOd.Rok & "/01 do " & mvarOkresDo.Nazwa
		End Get
	End Property

	Public Overrides Function IsDataSetReport() As Boolean
		Return True
	End Function

	Protected Overrides ReadOnly Property Kryteria As String
		Get
			Dim lStrText As String = ""

			Return lStrText
		End Get
	End Property

End Class
