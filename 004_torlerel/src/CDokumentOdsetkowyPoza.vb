''' <summary>
''' Off-book interest note stored in tbDokumentyOdsetkowePoza, holding an off-book account, its
''' parent settlement position and, once posted, an off-book document. Constructors chain through
''' the parameterless one, and a positive id reads the note at once. Zaksieguj posts the note by
''' saving a balanced two-entry document first and the note second. The Dokument property keeps the
''' cached document and its id in step.
''' </summary>
Public Class CDokumentOdsetkowyPoza
    Inherits CBaseDokumentOdsetkowy
    ''' <summary>
    ''' Runs first in every other constructor, so Konto is always off-book; Zaksieguj casts it to
    ''' CKontoPozaksiegowe.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        Konto = New CKontoPozaksiegowe()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or below leaves a blank note without reading anything.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Set before Fill so FillObjectFromDb keeps this parent instead of reading one from the
        ' row.
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokumentyOdsetkowePoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CDokumentOdsetkowyPoza"
    End Function

    Public Overrides Function FriendName() As String
        Return "Nota odsetkowa pozaksięgowa"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent is read, as a CPozycjaRozrachunkuPozaWn, only when none was given and the row
        ' names one.
        If IsNothing(Parent) And Not IsDBNull(lObjRow("IdPozycjiRozrachunku")) Then
            Parent = New CPozycjaRozrachunkuPozaWn(Db)
            Parent.Fill(CInt(lObjRow("IdPozycjiRozrachunku")))
        End If
        ' A null IdDokumentu means the note is unposted; assigning Nothing also zeroes the stored
        ' id.
        If Not IsDBNull(lObjRow("IdDokumentu")) Then
            Dokument = New CDokumentPozaksiegowy(Db)
            Dokument.Fill(CInt(lObjRow("IdDokumentu")))
        Else
            Dokument = Nothing
        End If
    End Sub
    Protected Overrides Function ProtGetNewKonto(ByVal lIdKonta As Int32, ByVal lIdPozycjiSlownika As Int32) As CBaseKonto
        Dim lObjKontoKS As New CKontoPozaksiegowe(Db)
        lObjKontoKS.FillIdKontaIdPozycjiSlownika(lIdKonta, lIdPozycjiSlownika)
        ProtGetNewKonto = lObjKontoKS
    End Function
    ''' <summary>
    ''' Checks run in this order, and the first failure returns a false CRet before anything is
    ''' saved: already posted, closed period, amount zero or below, no document type with the
    ''' Odsetki role.
    ''' </summary>
    Friend Overrides Function Zaksieguj(ByVal lObjParametryKsiegowania As CParametryKsiegowaniaNoty) As CRet
        Dim lDokNotyKs As New CDokumentPozaksiegowy
        Dim lObjKontoPrzychodow As CKontoPozaksiegowe

        If Not IsNothing(Dokument) Then
            Zaksieguj = New CRet(False, "Nota jest już zaksięgowana!")
            Exit Function
        ElseIf lObjParametryKsiegowania.Okres.Status = COkres.StatusOkresu.Zamkniety Then
            Zaksieguj = New CRet(False, "Okres księgowy jest zamknięty!")
            Exit Function
        ElseIf Kwota <= 0 Then
            Zaksieguj = New CRet(False, "Zerowa kwota!")
            Exit Function
        ElseIf IsNothing(ObjApp.TypyDokumentowPozaksiegowych.GetItemByRole(CTypDokumentuPozaksiegowego.eRole.Odsetki)) Then
            Zaksieguj = New CRet(False, "Brak definicji typu dokumentu pozaksięgowego dla not odsetkowych!")
            Exit Function
        End If
        lObjKontoPrzychodow = New CKontoPozaksiegowe(lObjParametryKsiegowania.NrKonta, "")
        ' An Id of zero or below means no account has that number, and the account must also be
        ' analytic.
        If lObjKontoPrzychodow.Id <= 0 Then
            Zaksieguj = New CRet(False, "Brak definicji konta przychodów z tytułu odsetek!")
            Exit Function
        ElseIf Not lObjKontoPrzychodow.Analityczne Then
            Zaksieguj = New CRet(False, "Konto przychodów z tytułu odsetek musi być kontem analitycznym!")
            Exit Function
        End If
        lDokNotyKs.DataDokumentu = lObjParametryKsiegowania.DataDokumentu
        lDokNotyKs.DataZdarzenia = lObjParametryKsiegowania.DataZdarzenia
        lDokNotyKs.NrDokumentu = lObjParametryKsiegowania.NrDokumentu
        lDokNotyKs.Okres = New COkres(lObjParametryKsiegowania.Okres.Id)
        lDokNotyKs.TypDokumentu = New CTypDokumentuPozaksiegowego(ObjApp.TypyDokumentowPozaksiegowych.GetItemByRole(CTypDokumentuPozaksiegowego.eRole.Odsetki).Id)
        lDokNotyKs.TerminPlatnosci = lObjParametryKsiegowania.TerminPlatnosci
        lDokNotyKs.Tresc = lObjParametryKsiegowania.Tresc

        Dim mZapisPozaksiegowy As New CZapisPozaksiegowy
        mZapisPozaksiegowy.Konto = New CKontoPozaksiegowe(Konto.Id, CType(Konto, CKontoPozaksiegowe).IdPozycjiSlownika)
        ' Example: Kwota 150.00 puts -150.00 on the note's account and +150.00 on the income
        ' account, so the document sums to zero.
        mZapisPozaksiegowy.Kwota = Math.Abs(Kwota) * (-1)
        lDokNotyKs.Zapisy.Add(mZapisPozaksiegowy)

        Dim mZapisPozaksiegowyP As New CZapisPozaksiegowy
        mZapisPozaksiegowyP.Konto = New CKontoPozaksiegowe(lObjKontoPrzychodow.Id, lObjKontoPrzychodow.IdPozycjiSlownika)
        mZapisPozaksiegowyP.Kwota = Math.Abs(Kwota)
        lDokNotyKs.Zapisy.Add(mZapisPozaksiegowyP)

        ' Index 0 is the note-account entry added first; a Wn settlement is opened on it with
        ' RodzajOdsetek cleared.
        lDokNotyKs.Zapisy(0).AddRozrachunek(CApp.eTypRozrachunku.Wn)
        lDokNotyKs.Zapisy(0).Rozrachunek.RodzajOdsetek = Nothing
        ' The document is saved first so the setter can take its Id. If the note's own Save then
        ' fails, only the in-memory link is dropped and the note's failing CRet is returned.
        Zaksieguj = lDokNotyKs.Save()
        If Zaksieguj.BResult Then
            Dokument = lDokNotyKs
            Zaksieguj = Save()
            If Not Zaksieguj.BResult Then
                Dokument = Nothing
            End If
        End If
    End Function


    Friend Overrides Property Dokument() As CBaseDokument
        Get
            ' When IsDokument holds, the document is read once by IdDokumentu and cached;
            ' otherwise the cache is cleared.
            If IsDokument Then
                'jeżeli dokument nie jest załadowany do obiektu
                If IsNothing(mvarDokument) Then
                    mvarDokument = New CDokumentPozaksiegowy(IdDokumentu)
                End If
            Else
                mvarDokument = Nothing
            End If
            Return mvarDokument
        End Get
        Set(ByVal value As CBaseDokument)
            mvarDokument = value
            ' Keeps mvarIdDokumentu in step, with Nothing giving 0.
            If Not IsNothing(value) Then
                mvarIdDokumentu = value.Id
            Else
                mvarIdDokumentu = 0
            End If
        End Set
    End Property

End Class
