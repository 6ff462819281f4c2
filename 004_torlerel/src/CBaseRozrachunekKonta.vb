''' <summary>
''' Manages the settlement entries of one account and period. Subclasses create the collections of
''' open Wn entries, open Ma entries, settled Wn entries, and unposted and posted interest notes,
''' and each getter fills its collection on first read. Automatic settlement repeatedly pairs a Wn
''' entry with the first Ma entry. AddZaplata records a Wn position linked to the Ma entry,
''' recomputes the Wn interest and saves it, and Refresh must then reload the collections so that
''' item 0 reflects the new state. Other members sum interest balances, check whether any settlement
''' has already happened, and generate and post interest notes for positions of settled entries.
''' </summary>
Public MustInherit Class CBaseRozrachunekKonta

	Private mvarOkres As COkres
	Private mvarKonto As CBaseKonto

	''' <summary>
	''' These collections must be assigned by the subclass, because the getters below dereference
	''' them.
	''' </summary>
	Protected mvarPozycjeWn As CBaseRozrachunkiKonta
	Protected mvarPozycjeMa As CBaseRozrachunkiKonta
	Protected mvarPozycjeRozliczoneWn As CBaseRozrachunkiKonta
	Protected mvarNotyNieZaksiegowane As CBaseDokumentyOdsetkoweKonta
	Protected mvarNotyZaksiegowane As CBaseDokumentyOdsetkoweKonta

	Private mvarParams As New CRozrachunkiParams
	Protected mvarDb As CDb
	''' <summary>
	''' Decided once in the constructor and passed to CParametryKsiegowaniaNoty when notes are
	''' posted.
	''' </summary>
	Protected mvarTypEwidencji As CEwidencja.eTypEwidencji

	Friend Sub New(lObjDb As Cdb, lObjKonto As CBaseKonto, lObjOkres As COkres)
		mvarDb = lObjDb
		mvarOkres = lObjOkres
		mvarKonto = lObjKonto

		' TypeName gives the exact runtime class name, so only CKonto itself maps to Ksiegi. Any
		' other type, including a subclass of CKonto, maps to Pozaksiegowa.
		Select Case TypeName(lObjKonto)
			Case "CKonto"
				mvarTypEwidencji = CEwidencja.eTypEwidencji.Ksiegi
			Case Else
				mvarTypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa
		End Select
	End Sub

	Public Overridable Function ToText() As String
		Return mvarKonto.NrKonta & "  -  " & mvarKonto.Nazwa
	End Function

	Public Enum eRodzajPozycji
		Najstarsza = 0
		NaleznoscGlowna = 1
		Odsetki = 2
	End Enum

	''' <summary>
	''' The base version returns Nothing, so RozliczAutoKolejno ends at once with a successful
	''' result unless a subclass overrides this.
	''' </summary>
	Public Overridable Function GetRozrachunekWn(Optional lRodzajPozycji As eRodzajPozycji = eRodzajPozycji.Najstarsza) As CBaseRozrachunek
		Return Nothing
	End Function

	Public MustOverride Sub Refresh()

	''' <summary>
	''' Writes into the two objects passed in. The main balance gets the Wn and Ma remaining totals,
	''' and the interest balance gets the sum of three interest figures as KwotaWn, with its KwotaMa
	''' left untouched. For example, 10 on open entries, 5 remaining on positions and 3 in unposted
	''' notes give 18.
	''' </summary>
	Friend Sub GetSalda(lObjSaldoNalGl As CWnMa, lObjSaldoOds As CWnMa)

		Dim lDecSaldoNalGl As Decimal = 0
		Dim lDecSaldoNalezneOds As Decimal = 0
		Dim lDecSaldoNotyNieZaksieg As Decimal = 0

		lDecSaldoNalGl = OdsetkiNalGlowna
		lDecSaldoNalezneOds = OdsetkiNalezne
		lDecSaldoNotyNieZaksieg = OdsetkiNotyNieZaksiegowane

		lObjSaldoNalGl.KwotaWn = PozycjeWn.KwotaPozostala
		lObjSaldoNalGl.KwotaMa = PozycjeMa.KwotaPozostala
		lObjSaldoOds.KwotaWn = lDecSaldoNalGl + lDecSaldoNalezneOds + lDecSaldoNotyNieZaksieg

	End Sub

	Friend Function RozliczAuto() As CRet

		Dim lRet As New CRet
		Dim lObjRozrachunekWn As CBaseRozrachunek
		Dim lObjRozrachunekMa As CBaseRozrachunek
		Dim lLongCounter As Integer = 0

		' Each pass takes the first Wn and Ma entries and pays the Ma remaining amount. The loop
		' stops when either list is empty, when a payment fails, or after 51 passes. When the
		' first pair do not both have something remaining, no payment or Refresh happens, and the
		' same pair is examined again until the limit.
		Do While PozycjeWn.Count > 0 And PozycjeMa.Count > 0

			lObjRozrachunekWn = Nothing
			lObjRozrachunekMa = Nothing

			lObjRozrachunekWn = PozycjeWn(0)
			lObjRozrachunekMa = PozycjeMa(0)

			If lObjRozrachunekWn.KwotaPozostala > 0 And lObjRozrachunekMa.KwotaPozostala > 0 Then
				lRet = AddZaplata(lObjRozrachunekWn, lObjRozrachunekMa, lObjRozrachunekMa.KwotaPozostala)
				If Not lRet.BResult Then Exit Do
				' Refresh must reload the lists so that settled entries drop out and index 0 moves
				' on.
				Refresh()
			End If

			lLongCounter = lLongCounter + 1
			If lLongCounter > 50 Then Exit Do

		Loop

		Return lRet

	End Function

	Friend Function RozliczAutoKolejno(Optional lRodzajPozycji As eRodzajPozycji = eRodzajPozycji.Najstarsza) As CRet

		Dim lRet As New CRet
		Dim lObjRozrachunekWn As CBaseRozrachunek = Nothing
		Dim lObjRozrachunekMa As CBaseRozrachunek = Nothing
		Dim lLongCounter As Integer = 0

		' The Wn entry is chosen by the subclass through GetRozrachunekWn and is requested again
		' after every pass. The Ma entry is always the first of PozycjeMa, and passes are capped
		' at 101.
		lObjRozrachunekWn = GetRozrachunekWn(lRodzajPozycji)

		Do While Not IsNothing(lObjRozrachunekWn) And PozycjeMa.Count > 0

			lObjRozrachunekMa = Nothing
			lObjRozrachunekMa = PozycjeMa(0)

			If lObjRozrachunekWn.KwotaPozostala > 0 And lObjRozrachunekMa.KwotaPozostala > 0 Then
				lRet = AddZaplata(lObjRozrachunekWn, lObjRozrachunekMa, lObjRozrachunekMa.KwotaPozostala)
				If Not lRet.BResult Then Exit Do
				Refresh()
			End If

			lLongCounter = lLongCounter + 1
			If lLongCounter > 100 Then Exit Do

			lObjRozrachunekWn = Nothing
			lObjRozrachunekWn = GetRozrachunekWn(lRodzajPozycji)

		Loop

		Return lRet

	End Function

	Private Function AddZaplata(lObjRozrachunekWn As CBaseRozrachunek, lObjRozrachunekMa As CBaseRozrachunek, lDecKwotaZaplaty As Decimal) As CRet

		' Starts as a failure, so when the amount checks below fail, the caller gets a failed
		' result and its loop stops.
		Dim lRet As New CRet(False)
		Dim lDecKwotaWn As Decimal = 0
		Dim lDecKwota As Decimal = 0

		lDecKwotaWn = lObjRozrachunekWn.KwotaPozostala
		' The Ma entry must still cover the whole requested amount, and the position gets the
		' smaller of that amount and the Wn remaining amount. For example, a request of 500
		' against 300 left on Wn gives a position of 300, and against 800 it gives 500.
		If lDecKwotaWn > 0 And lObjRozrachunekMa.KwotaPozostala >= lDecKwotaZaplaty Then
			If lDecKwotaWn >= lDecKwotaZaplaty Then
				lDecKwota = lDecKwotaZaplaty
			Else
				lDecKwota = lDecKwotaWn
			End If

			Dim lObjPozycjaWn As CBasePozycjaRozrachunkuWn = lObjRozrachunekWn.CreatePozycjaRozrachunkuWn()
			lObjPozycjaWn.Kwota = lDecKwota
			lObjPozycjaWn.RozrachunekMa = lObjRozrachunekMa
			' Interest on the position is computed only when both entries have an interest kind.
			' It uses a new CRodzajOdsetek built from the Ma entry's kind Id.
			If lObjRozrachunekWn.LiczOdsetki And lObjRozrachunekMa.LiczOdsetki Then
				lObjPozycjaWn.RodzajOdsetek = New CRodzajOdsetek(lObjRozrachunekMa.RodzajOdsetek.Id)
				lObjPozycjaWn.ObliczOdsetki()
			Else
				lObjPozycjaWn.RodzajOdsetek = Nothing
			End If

			' The position is saved first. Only then is it added to the Wn entry, whose interest
			' is recomputed as of the user's system date; the Wn entry is then saved and its
			' result returned.
			lRet = lObjPozycjaWn.Save
			If lRet.BResult Then
				lObjRozrachunekWn.Pozycje.Add(lObjPozycjaWn)
				lObjRozrachunekWn.ObliczOdsetki(ObjApp.CurrentUser.Config.DataSystemowa)
				lRet = lObjRozrachunekWn.Save()
			End If

		End If

		Return lRet

	End Function

	Friend ReadOnly Property Params() As CRozrachunkiParams
		Get
			Return mvarParams
		End Get
	End Property

	Friend ReadOnly Property Konto() As CBaseKonto
		Get
			Return mvarKonto
		End Get

	End Property

	Friend Property Okres() As COkres
		Get
			Return mvarOkres
		End Get
		Set(lObjValue As COkres)
			mvarOkres = lObjValue
		End Set
	End Property

	Friend ReadOnly Property PozycjeWn() As CBaseRozrachunkiKonta
		Get
			' Each list getter fills its collection on first access, and later reads return the
			' loaded items.
			If Not mvarPozycjeWn.Filled Then mvarPozycjeWn.FillCollection()
			Return mvarPozycjeWn
		End Get

	End Property

	Friend ReadOnly Property PozycjeMa() As CBaseRozrachunkiKonta
		Get
			If Not mvarPozycjeMa.Filled Then mvarPozycjeMa.FillCollection()
			Return mvarPozycjeMa
		End Get

	End Property

	Friend ReadOnly Property PozycjeRozliczoneWn() As CBaseRozrachunkiKonta
		Get
			If Not mvarPozycjeRozliczoneWn.Filled Then mvarPozycjeRozliczoneWn.FillCollection()
			Return mvarPozycjeRozliczoneWn
		End Get

	End Property

	Friend ReadOnly Property NotyNieZaksiegowane() As CBaseDokumentyOdsetkoweKonta
		Get
			If Not mvarNotyNieZaksiegowane.Filled Then mvarNotyNieZaksiegowane.FillCollection()
			Return mvarNotyNieZaksiegowane
		End Get

	End Property

	Friend ReadOnly Property NotyZaksiegowane() As CBaseDokumentyOdsetkoweKonta
		Get
			If Not mvarNotyZaksiegowane.Filled Then mvarNotyZaksiegowane.FillCollection()
			Return mvarNotyZaksiegowane
		End Get

	End Property

	''' <summary>
	''' Sums the interest amounts stored on open Wn entries, as last set by ObliczOdsetki or loaded
	''' from the database; nothing is recomputed here.
	''' </summary>
	Friend ReadOnly Property OdsetkiNalGlowna() As Decimal
		Get

			Dim lObjRozrachunek As CBaseRozrachunek
			Dim lDecKwota As Decimal = 0

			If PozycjeWn.Count > 0 Then
				For Each lObjRozrachunek In PozycjeWn
					lDecKwota += lObjRozrachunek.KwotaOdsetek
				Next
			End If

			Return lDecKwota

		End Get
	End Property

	''' <summary>
	''' Adds the remaining interest of every position of both open and settled Wn entries.
	''' </summary>
	Friend ReadOnly Property OdsetkiNalezne() As Decimal
		Get

			Dim lObjRozrachunek As CBaseRozrachunek
			Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn
			Dim lDecKwota As Decimal = 0

			If PozycjeWn.Count > 0 Then
				For Each lObjRozrachunek In PozycjeWn
					For Each lObjPozycjaRozrachunku In lObjRozrachunek.Pozycje
						lDecKwota += lObjPozycjaRozrachunku.KwotaOdsetekPozostala
					Next
				Next
			End If

			If PozycjeRozliczoneWn.Count > 0 Then
				For Each lObjRozrachunek In PozycjeRozliczoneWn
					For Each lObjPozycjaRozrachunku In lObjRozrachunek.Pozycje
						lDecKwota += lObjPozycjaRozrachunku.KwotaOdsetekPozostala
					Next
				Next
			End If

			Return lDecKwota

		End Get
	End Property

	Friend ReadOnly Property OdsetkiNotyNieZaksiegowane() As Decimal
		Get
			Dim lDecKwota As Decimal = 0

			' The collection's own Kwota is read only when it holds notes, so an empty collection
			' gives 0.
			If NotyNieZaksiegowane.Count > 0 Then lDecKwota = NotyNieZaksiegowane.Kwota
			Return lDecKwota
		End Get
	End Property

	Friend ReadOnly Property OdsetkiNotyZaksiegowane() As Decimal
		Get
			Dim lDecKwota As Decimal = 0

			If NotyZaksiegowane.Count > 0 Then lDecKwota = NotyZaksiegowane.Kwota
			Return lDecKwota
		End Get
	End Property

	''' <summary>
	''' Returns a failure with the same message when any posted note or any settled Wn entry exists,
	''' when an unposted note is a document or is linked to a position, or when an open Wn entry has
	''' any settled amount. Otherwise it returns a successful result.
	''' </summary>
	Friend Function AllowAktBo() As CRet

		Dim lRet As New CRet
		Dim lObjNota As CBaseDokumentOdsetkowy
		Dim lObjRozrachunek As CBaseRozrachunek

		If NotyZaksiegowane.Count > 0 Then Return New CRet(False, "Na koncie " & mvarKonto.NrKonta & " zostały rozliczone rozrachunki!")
		If PozycjeRozliczoneWn.Count > 0 Then Return New CRet(False, "Na koncie " & mvarKonto.NrKonta & " zostały rozliczone rozrachunki!")

		If NotyNieZaksiegowane.Count > 0 Then
			For Each lObjNota In NotyNieZaksiegowane
				If lObjNota.IsDokument OrElse Not IsNothing(lObjNota.PozycjaRozrachunku) Then
					Return New CRet(False, "Na koncie " & mvarKonto.NrKonta & " zostały rozliczone rozrachunki!")
				End If
			Next
		End If

		If PozycjeWn.Count > 0 Then
			For Each lObjRozrachunek In PozycjeWn
				If lObjRozrachunek.KwotaRozliczona <> 0 Then Return New CRet(False, "Na koncie " & mvarKonto.NrKonta & " zostały rozliczone rozrachunki!")
			Next
		End If

		Return lRet

	End Function

	''' <summary>
	''' Handles each position of a settled Wn entry that has remaining interest and whose Ma
	''' document is dated on or before lData, comparing dates only. It creates, saves and posts an
	''' interest note for that remaining amount; when the amount does not exceed lDecKwotaMinimalna,
	''' it clears the position's interest kind and saves it instead. With a minimum of 5, remaining
	''' interest of 7 gives a note of 7, while 3 clears the kind. The first failure stops all
	''' processing and is returned; with nothing to do, the result is successful.
	''' </summary>
	Friend Function AutoGenerujIKsiegujNoty(lObjOkres As COkres, lData As Date, Optional lDecKwotaMinimalna As Decimal = 0) As CRet

		Dim lRet As New CRet
		Dim lObjDokOds As CBaseDokumentOdsetkowy
		Dim lObjParametryKsiegowania As CParametryKsiegowaniaNoty = Nothing

		Dim lObjRozrachunek As CBaseRozrachunek

		For Each lObjRozrachunek In PozycjeRozliczoneWn
			' Exit For ends this inner loop, and a failure then also ends the loop over settled
			' items.
			For Each lObjPozRozrach As CBasePozycjaRozrachunkuWn In lObjRozrachunek.Pozycje
				If lObjPozRozrach.KwotaOdsetekPozostala > 0 And lObjPozRozrach.RozrachunekMa.DataDokumentu.Date <= lData.Date Then
					If lObjPozRozrach.KwotaOdsetekPozostala > lDecKwotaMinimalna Then

						lObjDokOds = Nothing
						lObjDokOds = CreateDokumentOdsetkowy(lObjPozRozrach)
						lObjDokOds.Okres = lObjOkres
						lObjDokOds.DataDokumentu = lData
						lObjDokOds.DataZdarzenia = lData
						lObjDokOds.Kwota = lObjPozRozrach.KwotaOdsetekPozostala
						' The text names the Wn document and, in parentheses, the Ma document.
						lObjDokOds.Tresc = "Odsetki do: " & lObjPozRozrach.RozrachunekWn.NrDokumentu & " (" & lObjPozRozrach.RozrachunekMa.NrDokumentu & ")"
						lRet = lObjDokOds.Save()

						If lRet.BResult Then

							lObjParametryKsiegowania = New CParametryKsiegowaniaNoty(lObjDokOds, lObjOkres, mvarTypEwidencji)
							' Posting runs on the note held by the parameters object, inside that
							' note's own transaction, which is committed on success and rolled
							' back on failure.
							lObjDokOds = lObjParametryKsiegowania.DokumentOdsetkowy
							lObjDokOds.BeginTrans()
							lRet = lObjDokOds.Zaksieguj(lObjParametryKsiegowania)
							If lRet.BResult Then
								lObjDokOds.CommitTrans()
							Else
								lObjDokOds.RollbackTrans()
								Exit For
							End If

						Else
							Exit For
						End If


					Else
						lObjPozRozrach.RodzajOdsetek = Nothing
						lRet = lObjPozRozrach.Save()
						If Not lRet.BResult Then Exit For
					End If


				End If
			Next
			If Not lRet.BResult Then Exit For
		Next

		Return lRet

	End Function

	Public MustOverride Function CreateDokumentOdsetkowy(Optional lObjParent As CBasePozycjaRozrachunku = Nothing) As CBaseDokumentOdsetkowy
	Public MustOverride Function GetNewDokumentOdsetkowy() As CBaseDokumentOdsetkowy

End Class

''' <summary>
''' A collection of settlement entries for one account, period, type and settled flag, all given at
''' construction; subclasses read these through the protected properties to fill it.
''' </summary>
Public MustInherit Class CBaseRozrachunkiKonta
	Inherits CBaseMainDbCollection

	Private mvarKonto As CBaseKonto
	Private mvarTyp As CApp.eTypRozrachunku
	Private mvarOkres As COkres
	Private mvarRozliczone As CApp.YesNo = CApp.YesNo.No

	Friend Sub New(lObjDb As CDb, lObjKonto As CBaseKonto, lObjOkres As COkres, lTyp As CApp.eTypRozrachunku, lRozliczone As CApp.YesNo)
		MyBase.New(lObjDb)
		mvarTyp = lTyp
		mvarOkres = lObjOkres
		mvarRozliczone = lRozliczone
		mvarKonto = lObjKonto
	End Sub

	Protected ReadOnly Property Okres() As COkres
		Get
			Return mvarOkres
		End Get
	End Property

	Protected ReadOnly Property Konto() As CBaseKonto
		Get
			Return mvarKonto
		End Get
	End Property

	Protected ReadOnly Property Typ() As CApp.eTypRozrachunku
		Get
			Return mvarTyp
		End Get
	End Property

	Friend ReadOnly Property Rozliczone() As CApp.YesNo
		Get
			Return mvarRozliczone
		End Get

	End Property

	Friend ReadOnly Property KwotaPozostala() As Decimal
		Get

			Dim lObjRozliczenie As CBaseRozrachunek
			Dim lDecKwota As Decimal = 0

			' Sums the remaining amounts of all entries, so an empty collection gives 0.
			For Each lObjRozliczenie In Me
				lDecKwota += lObjRozliczenie.KwotaPozostala
			Next

			Return lDecKwota

		End Get

	End Property

	Protected Overrides Function TableName() As String
		Return ""
	End Function

End Class
