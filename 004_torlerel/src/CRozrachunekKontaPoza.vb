''' <summary>
''' Builds the settlement view of one off-ledger account for one period as five collections from the
''' database: debit (Wn) items, credit (Ma) items, and debit items with the Yes flag, all scoped to
''' the account and period, plus interest documents with the No and Yes flags, which use only the
''' account. The constructor and Refresh build the same five collections, so Refresh just replaces
''' them all with freshly loaded ones. Factory methods create off-ledger interest documents, and
''' GetRozrachunekWn scans the debit items to pick one by kind.
''' </summary>
Public Class CRozrachunekKontaPoza
    Inherits CBaseRozrachunekKonta
    Friend Sub New(ByVal lObjDb As CDb, lObjKonto As CKontoPozaksiegowe, lObjOkres As COkres)
        MyBase.New(lObjDb, lObjKonto, lObjOkres)
        mvarPozycjeWn = New CRozrachunkiKontaPoza(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
        mvarPozycjeMa = New CRozrachunkiKontaPoza(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
        mvarPozycjeRozliczoneWn = New CRozrachunkiKontaPoza(lObjDb, lObjKonto, lObjOkres, CApp.eTypRozrachunku.Wn, CApp.YesNo.Yes)
        mvarNotyNieZaksiegowane = New CDokumentyOdsetkoweKontaPoza(lObjDb, lObjKonto, CApp.YesNo.No)
        mvarNotyZaksiegowane = New CDokumentyOdsetkoweKontaPoza(lObjDb, lObjKonto, CApp.YesNo.Yes)
    End Sub

    Public Overrides Sub Refresh()
        ' Uses the Konto and Okres held by the base class, so a refresh reloads data for the same
        ' account and period that were passed to the constructor.
        mvarPozycjeWn = New CRozrachunkiKontaPoza(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Wn, CApp.YesNo.No)
        mvarPozycjeMa = New CRozrachunkiKontaPoza(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Ma, CApp.YesNo.No)
        mvarPozycjeRozliczoneWn = New CRozrachunkiKontaPoza(mvarDb, Konto, Okres, CApp.eTypRozrachunku.Wn, CApp.YesNo.Yes)
        mvarNotyNieZaksiegowane = New CDokumentyOdsetkoweKontaPoza(mvarDb, Konto, CApp.YesNo.No)
        mvarNotyZaksiegowane = New CDokumentyOdsetkoweKontaPoza(mvarDb, Konto, CApp.YesNo.Yes)
    End Sub

    Public Overrides Function CreateDokumentOdsetkowy(Optional lObjParent As CBasePozycjaRozrachunku = Nothing) As CBaseDokumentOdsetkowy
        ' Unlike GetNewDokumentOdsetkowy, this links the new document to an optional parent item
        ' and assigns this account.
        Dim obj = New CDokumentOdsetkowyPoza(lObjParent)
        obj.Konto = Konto
        CreateDokumentOdsetkowy = obj
    End Function

    Public Overrides Function GetNewDokumentOdsetkowy() As CBaseDokumentOdsetkowy
        GetNewDokumentOdsetkowy = New CDokumentOdsetkowyPoza()
    End Function

    ''' <summary>
    ''' Returns the first debit item, in the collection's own enumeration order, that fits the
    ''' requested kind. Najstarsza takes the first item unconditionally. The other two kinds test
    ''' the role of the item's document type.
    ''' </summary>
    Public Overrides Function GetRozrachunekWn(Optional lRodzajPozycji As CBaseRozrachunekKonta.eRodzajPozycji = CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza) As CBaseRozrachunek
        Dim lObjRoz As CBaseRozrachunek = Nothing
        For Each lObjRoz In PozycjeWn
            Select Case lRodzajPozycji
                Case CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza
                    Return lObjRoz

                Case CBaseRozrachunekKonta.eRodzajPozycji.NaleznoscGlowna
                    ' The cast requires each debit item's document to be a CDokumentPozaksiegowy,
                    ' and any other type throws InvalidCastException.
                    If CType(lObjRoz.Dokument, CDokumentPozaksiegowy).TypDokumentu.Rola <> CTypDokumentuPozaksiegowego.eRole.Odsetki Then Return lObjRoz

                Case CBaseRozrachunekKonta.eRodzajPozycji.Odsetki
                    If CType(lObjRoz.Dokument, CDokumentPozaksiegowy).TypDokumentu.Rola = CTypDokumentuPozaksiegowego.eRole.Odsetki Then Return lObjRoz
            End Select
        Next
        ' Reached when the collection is empty or no item fits the requested kind.
        Return Nothing
    End Function
End Class
