Public Class CDokumentOdsetkowyKs
  Inherits CBaseDokumentOdsetkowy

#Region "Construction"
  Friend Sub New()
    Me.Konto = New CKonto
  End Sub

  Public Sub New(ByVal lObjDb As CDb)
    Me.New()
    Me.Db = lObjDb
  End Sub

  Friend Sub New(ByVal lObjParent As CBasePozycjaRozrachunku)
    Me.New()
    Me.Parent = lObjParent
  End Sub

  Friend Sub New(ByVal lInt32Id As Int32)
    Me.New()
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
    Me.New()
    Me.Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub
#End Region

#Region "Properties"

  Protected Overrides Function TableName() As String
    Return "tbDokumentyOdsetkoweKs"
  End Function

  Protected Overrides Function InnerName() As String
    Return "CDokumentOdsetkowyKs"
  End Function

  Public Overrides Function FriendName() As String
    Return "Nota odsetkowa"
  End Function

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    If IsNothing(Me.Parent) And Not IsDBNull(lObjRow("IdPozycjiRozrachunku")) Then
      Me.Parent = New CPozycjaRozrachunkuKsWn(Me.Db)
      Me.Parent.Fill(CInt(lObjRow("IdPozycjiRozrachunku")))
    End If
    mvarDokument = Nothing
  End Sub
  Friend Overrides Property Dokument() As CBaseDokument
    Get
      If IsDokument Then
        If IsNothing(mvarDokument) Then
          mvarDokument = New CDokumentKsiegowy(IdDokumentu)
        End If
      Else
        mvarDokument = Nothing
      End If
      Return mvarDokument
    End Get
    Set(ByVal Value As CBaseDokument)
      mvarDokument = Value
      If Not IsNothing(Value) Then mvarIdDokumentu = Value.Id Else mvarIdDokumentu = Nothing
    End Set
  End Property

#End Region

#Region "Methods"

  Protected Overrides Function ProtGetNewKonto(ByVal lIdKonta As Integer, ByVal lIdPozycjiSlownika As Integer) As CBaseKonto
    Dim lKonto As New CKonto(Db)
    lKonto.FillIdKontaIdPozycjiSlownika(lIdKonta, lIdPozycjiSlownika)
    Return lKonto
  End Function


  Friend Overrides Function Zaksieguj(ByVal lObjParametryKsiegowania As CParametryKsiegowaniaNoty) As CRet
    Dim lRet As CRet
    Dim lObjDokument As New torlerel.CDokumentKsiegowy
    Dim lObjKontoPrzychodow As CKonto
    If Not IsNothing(Me.Dokument) Then
      Return New CRet(False, "Nota jest już zaksięgowana!")
    End If
    If lObjParametryKsiegowania.Okres.Status = COkres.StatusOkresu.Zamkniety Then
      Return New CRet(False, "Okres księgowy jest zamknięty!")
    End If
    If Me.Kwota <= 0 Then
      Return New CRet(False, "Zerowa kwota!")
    End If

    If IsNothing(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Odsetki)) Then
      Return New CRet(False, "Brak definicji rejestru dokumentów dla not odsetkowych!")
    End If

    lObjKontoPrzychodow = New CKonto(lObjParametryKsiegowania.NrKonta, "")
    If lObjKontoPrzychodow.Id <= 0 Then
      Return New CRet(False, "Brak definicji konta przychodów z tytułu odsetek!")
    End If
    If Not lObjKontoPrzychodow.Analityczne Then
      Return New CRet(False, "Konto przychodów z tytułu odsetek musi być kontem analitycznym!")
    End If

    lObjDokument.DataDokumentu = lObjParametryKsiegowania.DataDokumentu
    lObjDokument.DataZdarzenia = lObjParametryKsiegowania.DataZdarzenia
    lObjDokument.DataWprowadzenia = lObjParametryKsiegowania.DataDokumentu
    lObjDokument.NrDokumentu = lObjParametryKsiegowania.NrDokumentu
    lObjDokument.Okres = New COkres(lObjParametryKsiegowania.Okres.Id)
    lObjDokument.RejestrDokumentow = New CRejestrDokumentow(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Odsetki).Id)
    lObjDokument.TerminPlatnosci = lObjParametryKsiegowania.TerminPlatnosci
    lObjDokument.Tresc = lObjParametryKsiegowania.Tresc

    'generowanie pozycji dokumentu
    Dim lObjPozycja As New CPozycjaDokumentu
    lObjPozycja.Opis = lObjParametryKsiegowania.Tresc
    lObjDokument.Pozycje.Add(lObjPozycja)
    Dim lObjZapis As New CZapisKsiegowy
    lObjZapis.Konto = New CKonto(Me.Konto.Id, CType(Me.Konto, CKonto).IdPozycjiSlownika)
    lObjZapis.KwotaWn = Me.Kwota
    lObjPozycja.Zapisy.Add(lObjZapis)
    Dim lObjZapis2 As New CZapisKsiegowy
    lObjZapis2.Konto = New CKonto(lObjKontoPrzychodow.Id, lObjKontoPrzychodow.IdPozycjiSlownika)
    lObjZapis2.KwotaMa = Me.Kwota
    lObjPozycja.Zapisy.Add(lObjZapis2)

    lObjDokument.Pozycje.Item(0).Zapisy(0).AddRozrachunek(CApp.eTypRozrachunku.Wn)
    lObjDokument.Pozycje.Item(0).Zapisy(0).Rozrachunek.RodzajOdsetek = Nothing

    lRet = lObjDokument.Save
    If lRet.BResult Then
      Dokument = CType(lObjDokument, CBaseDokument)
      lRet = Save()
      If Not lRet.BResult Then
        Dokument = Nothing
      End If
    End If
    Return lRet
  End Function

#End Region

End Class
