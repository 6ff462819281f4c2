''' <summary>
''' Collects CDekretDokumentuCzynszowego entries and merges repeated calls into running totals
''' instead of adding duplicates. The CKontoPozaksiegowe overload of AddOrUpdateDekret keeps a flat
''' list keyed by NrKontaValue and sums into Kwota. The CKonto overload builds a two-level list:
''' each top-level entry is keyed by NrKonta plus CechaZapisu Id and holds child entries whose
''' KwotaWn and KwotaMa carry the sums for the konto and its paired konto P. AddUwagaNewPozycja
''' builds the same two-level shape but always appends.
''' </summary>
Friend Class CDekretyDokumentuCzynszowego
    Private mvarPozycje As New Collection


    Friend Sub AddOrUpdateDekret(lObjKonto As CKontoPozaksiegowe, lDecKwota As Decimal, lStrOpis As String)
        Dim lObjPozycja As CDekretDokumentuCzynszowego = Nothing
        ' There is no Exit For, so if several entries share a NrKontaValue the last one wins. This
        ' method itself creates only one entry per value.
        For Each lObjP As CDekretDokumentuCzynszowego In mvarPozycje
            If lObjP.Konto.NrKontaValue = lObjKonto.NrKontaValue Then lObjPozycja = lObjP
        Next
        If IsNothing(lObjPozycja) Then
            lObjPozycja = New CDekretDokumentuCzynszowego
            Me.Pozycje.Add(lObjPozycja)
        End If
        ' Konto and Opis are overwritten by the latest call while Kwota accumulates. Calls with
        ' 100 and then 50 for the same NrKontaValue leave one entry with Kwota 150 and the second
        ' Opis.
        lObjPozycja.Konto = lObjKonto
        lObjPozycja.Kwota += lDecKwota
        lObjPozycja.Opis = lStrOpis
    End Sub

    Friend Sub AddUwagaNewPozycja(lObjKonto As CKonto, lObjKontoP As CKonto, _
                               lDecKwotaWn As Decimal, lDecKwotaMa As Decimal, lDecKwotaWnP As Decimal, lDecKwotaMaP As Decimal, _
                                                      lStrOpis As String, Optional lObjCechaZapisuKonta As CCechaZapisu = Nothing, Optional lObjCechaZapisuKontaP As CCechaZapisu = Nothing)

        ' There is no lookup here. Every call appends a new top-level entry with two children,
        ' even when an entry for the same konto already exists.
        Dim lObjPozycja As New CDekretDokumentuCzynszowego
        lObjPozycja.Opis = lStrOpis
        lObjPozycja.Konto = lObjKonto
        Dim lObjPozycjaZ As New CDekretDokumentuCzynszowego
        lObjPozycjaZ.Konto = lObjKonto
        lObjPozycjaZ.CechaZapisu = lObjCechaZapisuKonta
        lObjPozycjaZ.Opis = lStrOpis
        lObjPozycjaZ.KwotaWn = lDecKwotaWn
        lObjPozycjaZ.KwotaMa = lDecKwotaMa
        lObjPozycja.Pozycje.Add(lObjPozycjaZ)
        Dim lObjPozycjaZP As New CDekretDokumentuCzynszowego
        lObjPozycjaZP.Konto = lObjKontoP
        lObjPozycjaZP.CechaZapisu = lObjCechaZapisuKontaP
        lObjPozycjaZP.Opis = lStrOpis
        lObjPozycjaZP.KwotaWn += lDecKwotaWnP
        lObjPozycjaZP.KwotaMa += lDecKwotaMaP
        lObjPozycja.Pozycje.Add(lObjPozycjaZP)
        Me.Pozycje.Add(lObjPozycja)

    End Sub
    Friend Sub AddOrUpdateDekret(lObjKonto As CKonto, lObjKontoP As CKonto, _
                               lDecKwotaWn As Decimal, lDecKwotaMa As Decimal, lDecKwotaWnP As Decimal, lDecKwotaMaP As Decimal, _
                                                      lStrOpis As String, Optional lObjCechaZapisuKonta As CCechaZapisu = Nothing, Optional lObjCechaZapisuKontaP As CCechaZapisu = Nothing)
        ' A Nothing konto adds nothing. lObjKontoP may be Nothing, in which case only the main
        ' child is updated.
        If IsNothing(lObjKonto) Then Exit Sub
        Dim lObjPozycja As CDekretDokumentuCzynszowego = Nothing
        ' An entry matches when its NrKonta is equal and its CechaZapisu agrees. A Nothing
        ' CechaZapisu matches only entries without one; otherwise the Ids must be equal. The Id
        ' test sits in a nested If because And evaluates both sides and would read Id from a
        ' Nothing CechaZapisu.
        If IsNothing(lObjCechaZapisuKonta) Then
            For Each lObjP As CDekretDokumentuCzynszowego In mvarPozycje
                If lObjP.Konto.NrKonta = lObjKonto.NrKonta And IsNothing(lObjP.CechaZapisu) Then lObjPozycja = lObjP
            Next
        Else
            For Each lObjP As CDekretDokumentuCzynszowego In mvarPozycje
                If lObjP.Konto.NrKonta = lObjKonto.NrKonta And Not IsNothing(lObjP.CechaZapisu) Then
                    If lObjP.CechaZapisu.Id = lObjCechaZapisuKonta.Id Then lObjPozycja = lObjP
                End If
            Next
        End If
        ' The top-level entry only groups children. Its own amounts are never changed here, and
        ' its Opis is set only when it is created.
        If IsNothing(lObjPozycja) Then
            lObjPozycja = New CDekretDokumentuCzynszowego
            lObjPozycja.Konto = lObjKonto
            lObjPozycja.CechaZapisu = lObjCechaZapisuKonta
            lObjPozycja.Opis = lStrOpis
            Me.Pozycje.Add(lObjPozycja)
        End If
        Dim lObjPozycjaZ As CDekretDokumentuCzynszowego = Nothing
        If IsNothing(lObjCechaZapisuKonta) Then
            For Each lObjP1 As CDekretDokumentuCzynszowego In lObjPozycja.Pozycje
                If lObjP1.Konto.NrKonta = lObjKonto.NrKonta And IsNothing(lObjP1.CechaZapisu) Then lObjPozycjaZ = lObjP1
            Next
        Else
            For Each lObjP1 As CDekretDokumentuCzynszowego In lObjPozycja.Pozycje
                If lObjP1.Konto.NrKonta = lObjKonto.NrKonta And Not IsNothing(lObjP1.CechaZapisu) Then
                    If lObjP1.CechaZapisu.Id = lObjCechaZapisuKonta.Id Then lObjPozycjaZ = lObjP1
                End If
            Next
        End If
        If IsNothing(lObjPozycjaZ) Then
            lObjPozycjaZ = New CDekretDokumentuCzynszowego
            lObjPozycjaZ.Konto = lObjKonto
            lObjPozycjaZ.CechaZapisu = lObjCechaZapisuKonta
            lObjPozycjaZ.Opis = lStrOpis
            lObjPozycja.Pozycje.Add(lObjPozycjaZ)
        End If
        lObjPozycjaZ.KwotaWn += lDecKwotaWn
        lObjPozycjaZ.KwotaMa += lDecKwotaMa
        ' The P child is matched by lObjKontoP and its own CechaZapisu within the same parent. If
        ' both kontos share NrKonta and CechaZapisu, this finds the main child. For example, with
        ' no CechaZapisu, Wn 100 and MaP 100 for the same konto on both sides give one child with
        ' KwotaWn 100 and KwotaMa 100.
        If Not IsNothing(lObjKontoP) Then
            Dim lObjPozycjaZP As CDekretDokumentuCzynszowego = Nothing
            If IsNothing(lObjCechaZapisuKontaP) Then
                For Each lObjP1 As CDekretDokumentuCzynszowego In lObjPozycja.Pozycje
                    If lObjP1.Konto.NrKonta = lObjKontoP.NrKonta And IsNothing(lObjP1.CechaZapisu) Then lObjPozycjaZP = lObjP1
                Next
            Else
                For Each lObjP1 As CDekretDokumentuCzynszowego In lObjPozycja.Pozycje
                    If lObjP1.Konto.NrKonta = lObjKontoP.NrKonta And Not IsNothing(lObjP1.CechaZapisu) Then
                        If lObjP1.CechaZapisu.Id = lObjCechaZapisuKontaP.Id Then lObjPozycjaZP = lObjP1
                    End If
                Next
            End If
            If IsNothing(lObjPozycjaZP) Then
                lObjPozycjaZP = New CDekretDokumentuCzynszowego
                lObjPozycjaZP.Konto = lObjKontoP
                lObjPozycjaZP.CechaZapisu = lObjCechaZapisuKontaP
                lObjPozycja.Pozycje.Add(lObjPozycjaZP)
            End If
            lObjPozycjaZP.KwotaWn += lDecKwotaWnP
            lObjPozycjaZP.KwotaMa += lDecKwotaMaP
            ' Opis is written to the main child, not the P child, so a newly created P child keeps
            ' its default Opis.
            lObjPozycjaZ.Opis = lStrOpis
        End If
    End Sub

    ''' <summary>
    ''' Returns the live collection, so items that callers add or remove change what later
    ''' AddOrUpdateDekret calls match against.
    ''' </summary>
    Friend ReadOnly Property Pozycje() As Collection
        Get
            Pozycje = mvarPozycje
        End Get

    End Property

End Class

''' <summary>
''' Serves both as a top-level entry grouping children in Pozycje and as a child carrying KwotaWn
''' and KwotaMa. Kwota is used only by the flat CKontoPozaksiegowe merge.
''' </summary>
Friend Class CDekretDokumentuCzynszowego
    Private mvarKonto As CBaseKonto
    ''' <summary>
    ''' Part of the merge key. Nothing means an entry without CechaZapisu, and otherwise only its Id
    ''' is compared.
    ''' </summary>
    Public CechaZapisu As CCechaZapisu = Nothing
    Private mvarKwota As Decimal = 0
    Private mvarKwotaWn As Decimal = 0
    Private mvarKwotaMa As Decimal = 0
    Private mvarOpis As String = ""
    Private mvarPozycje As New Collection

    Friend Property Konto() As CBaseKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal Value As CBaseKonto)
            mvarKonto = Value
        End Set
    End Property

    Friend Property Kwota() As Decimal
        Get
            Kwota = mvarKwota
        End Get
        Set(ByVal Value As Decimal)
            mvarKwota = Value
        End Set
    End Property

    Friend Property KwotaWn() As Decimal
        Get
            KwotaWn = mvarKwotaWn
        End Get
        Set(ByVal Value As Decimal)
            mvarKwotaWn = Value
        End Set
    End Property

    Friend Property KwotaMa() As Decimal
        Get
            KwotaMa = mvarKwotaMa
        End Get
        Set(ByVal Value As Decimal)
            mvarKwotaMa = Value
        End Set
    End Property

    Friend Property Opis() As String
        Get
            Opis = mvarOpis
        End Get
        Set(ByVal Value As String)
            mvarOpis = Value
        End Set
    End Property

    Friend ReadOnly Property Pozycje() As Collection
        Get
            Pozycje = mvarPozycje
        End Get
    End Property
End Class
