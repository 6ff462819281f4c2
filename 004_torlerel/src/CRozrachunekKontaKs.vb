''' <summary>
''' Represents the settlement state of one account for one period, holding five collections: open
''' debit (Wn) items, open credit (Ma) items, settled debit items, unbooked interest notes and
''' booked interest notes. The constructor builds the collections from its arguments, and Refresh
''' rebuilds them from the stored Db, Konto and Okres. CreateDokumentOdsetkowy creates a
''' CDokumentOdsetkowyKs note already assigned to this account. GetRozrachunekWn picks a debit item
''' by telling interest documents apart through the Odsetki role of their document register.
''' </summary>
Public Class CRozrachunekKontaKs
	Inherits CBaseRozrachunekKonta

	Friend Sub New(ByVal lObjDb As CDb, ByVal lObjKonto As CKonto, ByVal lObjOkres As COkres)
		MyBase.New(lObjDb, lObjKonto, lObjOkres)

		mvarPozycjeWn = New CRozrachunkiKontaKs(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
		mvarPozycjeMa = New CRozrachunkiKontaKs(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
		mvarPozycjeRozliczoneWn = New CRozrachunkiKontaKs(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Wn, CApp.YesNo.Yes)
		' The interest note collections take no period, unlike the settlement item collections
		' above.
		mvarNotyNieZaksiegowane = New CDokumentyOdsetkoweKontaKs(lObjDb, lObjKonto, CApp.YesNo.No)
		mvarNotyZaksiegowane = New CDokumentyOdsetkoweKontaKs(lObjDb, lObjKonto, CApp.YesNo.Yes)
	End Sub

	Public Overrides Sub Refresh()
		' New collections replace the old ones, so any references held to the previous collections
		' are no longer updated.
		mvarPozycjeWn = New CRozrachunkiKontaKs(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
		mvarPozycjeMa = New CRozrachunkiKontaKs(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
		mvarPozycjeRozliczoneWn = New CRozrachunkiKontaKs(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Wn, CApp.YesNo.Yes)
		mvarNotyNieZaksiegowane = New CDokumentyOdsetkoweKontaKs(mvarDb, Konto, CApp.YesNo.No)
		mvarNotyZaksiegowane = New CDokumentyOdsetkoweKontaKs(mvarDb, Konto, CApp.YesNo.Yes)
	End Sub

	Public Overrides Function CreateDokumentOdsetkowy(Optional ByVal lObjParent As CBasePozycjaRozrachunku = Nothing) As CBaseDokumentOdsetkowy
		Dim lObjNota As New CDokumentOdsetkowyKs(lObjParent)

		lObjNota.Konto = Me.Konto

		CreateDokumentOdsetkowy = lObjNota
	End Function

	Public Overrides Function GetNewDokumentOdsetkowy() As CBaseDokumentOdsetkowy
		' Unlike CreateDokumentOdsetkowy, this note gets neither a parent nor an account.
		GetNewDokumentOdsetkowy = New CDokumentOdsetkowyKs()
	End Function

	''' <summary>
	''' Returns the first matching item in PozycjeWn order, or Nothing when none matches. Najstarsza
	''' takes the very first item whatever its register.
	''' </summary>
	Public Overrides Function GetRozrachunekWn(Optional ByVal lRodzajPozycji As eRodzajPozycji = eRodzajPozycji.Najstarsza) As CBaseRozrachunek
		Dim lObjRozrachunek As CBaseRozrachunek = Nothing

		For Each lObjRozrachunek In Me.PozycjeWn
			Select Case lRodzajPozycji
				Case eRodzajPozycji.Najstarsza
					Return lObjRozrachunek
				Case eRodzajPozycji.NaleznoscGlowna
					' Every document checked here must be a CDokumentKsiegowy; any other type
					' makes the cast fail.
					If (CType(lObjRozrachunek.Dokument, CDokumentKsiegowy).RejestrDokumentow.Rola <> CRejestrDokumentow.eRole.Odsetki) Then Return lObjRozrachunek
				Case eRodzajPozycji.Odsetki
					If (CType(lObjRozrachunek.Dokument, CDokumentKsiegowy).RejestrDokumentow.Rola = CRejestrDokumentow.eRole.Odsetki) Then Return lObjRozrachunek
			End Select
		Next lObjRozrachunek

		Return Nothing
	End Function


End Class
