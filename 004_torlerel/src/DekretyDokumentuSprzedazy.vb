''' <summary>
''' Groups postings two levels deep: each top-level item is a CDekretDokumentuSprzedazy tied to an
''' account, and its own Pozycje hold the amounts per account. AddOrUpdateDekret merges amounts into
''' existing items by account number, while AddUwagaNewPozycja always appends a fresh group. Both
''' write into the same collection, so later merges can land in groups the other method created.
''' </summary>
Public Class CDekretyDokumentuSprzedazy

#Region "Properties"

    Private mvarPozycje As Collection

#End Region

#Region "Initialization"

    Public Sub New()
        MyBase.New()
        mvarPozycje = New Collection()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Appends a new group for lObjKonto on every call, with one child on lObjKonto carrying the
    ''' plain amounts and one on lObjKontoP carrying the P amounts. The group's own amounts stay 0.
    ''' </summary>
    Friend Sub AddUwagaNewPozycja(lObjKonto As CKonto, lObjKontoP As CKonto,
                          lDecKwotaWn As Decimal, lDecKwotaMa As Decimal,
                          lDecKwotaWnP As Decimal, lDecKwotaMaP As Decimal,
                          lStrOpis As String)
        Dim lObjDekretP As New CDekretDokumentuSprzedazy
        lObjDekretP.Opis = lStrOpis
        lObjDekretP.Konto = lObjKonto

        Dim lObjDekret As New CDekretDokumentuSprzedazy
        lObjDekret.Konto = lObjKonto
        lObjDekret.Opis = lStrOpis
        lObjDekret.KwotaWn = lDecKwotaWn
        lObjDekret.KwotaMa = lDecKwotaMa
        lObjDekretP.Pozycje.Add(lObjDekret)

        Dim lObjDekretPKpir As New CDekretDokumentuSprzedazy
        lObjDekretPKpir.Konto = lObjKontoP
        lObjDekretPKpir.Opis = lStrOpis
        ' On a fresh item, += equals plain assignment, since amounts start at 0.
        lObjDekretPKpir.KwotaWn += lDecKwotaWnP
        lObjDekretPKpir.KwotaMa += lDecKwotaMaP
        lObjDekretP.Pozycje.Add(lObjDekretPKpir)

        Me.Pozycje.Add(lObjDekretP)
    End Sub

    ''' <summary>
    ''' Adds amounts into the group for lObjKonto, creating the group and its children when absent.
    ''' Example: two calls on account 201 with Wn 100, then Wn 50, leave one group whose 201 child
    ''' has KwotaWn 150.
    ''' </summary>
    Friend Sub AddOrUpdateDekret(lObjKonto As CKonto, lObjKontoP As CKonto,
                          lDecKwotaWn As Decimal, lDecKwotaMa As Decimal,
                          lDecKwotaWnP As Decimal, lDecKwotaMaP As Decimal,
                          lStrOpis As String)

        ' A missing main account makes the call a silent no-op.
        If IsNothing(lObjKonto) Then
            Exit Sub
        End If

        Dim lObjDekretP As CDekretDokumentuSprzedazy = Nothing

        Dim lObjDekr As CDekretDokumentuSprzedazy
        Dim lObjDekrKpir1 As CDekretDokumentuSprzedazy
        Dim lObjDekrKpir2 As CDekretDokumentuSprzedazy
        ' There is no early exit, so if several groups share the number, the last one matched gets
        ' the amounts.
        For Each lObjDekr In mvarPozycje
            If lObjDekr.Konto.NrKonta = lObjKonto.NrKonta Then
                lObjDekretP = lObjDekr
            End If
        Next
        If IsNothing(lObjDekretP) Then
            lObjDekretP = New CDekretDokumentuSprzedazy
            lObjDekretP.Konto = lObjKonto
            lObjDekretP.Opis = lStrOpis
            Me.Pozycje.Add(lObjDekretP)
        End If

        lObjDekrKpir1 = Nothing
        For Each lObjDekr In lObjDekretP.Pozycje
            If lObjDekr.Konto.NrKonta = lObjKonto.NrKonta Then
                lObjDekrKpir1 = lObjDekr
            End If
        Next
        If IsNothing(lObjDekrKpir1) Then
            lObjDekrKpir1 = New CDekretDokumentuSprzedazy
            lObjDekrKpir1.Konto = lObjKonto
            lObjDekrKpir1.Opis = lStrOpis
            lObjDekretP.Pozycje.Add(lObjDekrKpir1)
        End If
        lObjDekrKpir1.KwotaWn += lDecKwotaWn
        lObjDekrKpir1.KwotaMa += lDecKwotaMa

        ' With no lObjKontoP, the P amounts are ignored. If lObjKontoP has the same number as
        ' lObjKonto, the search returns that same child and both pairs of amounts land on it.
        If Not IsNothing(lObjKontoP) Then
            lObjDekrKpir2 = Nothing
            For Each lObjDekr In lObjDekretP.Pozycje
                If lObjDekr.Konto.NrKonta = lObjKontoP.NrKonta Then
                    lObjDekrKpir2 = lObjDekr
                End If
            Next
            If IsNothing(lObjDekrKpir2) Then
                ' A newly created P child gets no Opis.
                lObjDekrKpir2 = New CDekretDokumentuSprzedazy
                lObjDekrKpir2.Konto = lObjKontoP
                lObjDekretP.Pozycje.Add(lObjDekrKpir2)
            End If
            lObjDekrKpir2.KwotaWn += lDecKwotaWnP
            lObjDekrKpir2.KwotaMa += lDecKwotaMaP

            ' The description is overwritten only when lObjKontoP is given; otherwise a reused
            ' child keeps its earlier Opis.
            lObjDekrKpir1.Opis = lStrOpis

        End If

    End Sub

#End Region

#Region "Properties"

    Friend ReadOnly Property Pozycje As Collection
        Get
            Return mvarPozycje
        End Get
    End Property

#End Region

End Class
''' <summary>
''' One posting line: an account, Wn and Ma amounts starting at 0, a description starting empty, and
''' child Pozycje used when the line heads a group.
''' </summary>
Friend Class CDekretDokumentuSprzedazy

#Region "Properties"

    Private mvarKonto As CBaseKonto
    Private mvarKwota As Decimal = 0
    Private mvarKwotaWn As Decimal = 0
    Private mvarKwotaMa As Decimal = 0
    Private mvarOpis As String = ""
    Private mvarPozycje As Collection

#End Region

#Region "Initialization"

    Public Sub New()
        MyBase.New()
        mvarPozycje = New Collection()
    End Sub


#End Region

#Region "Properties"
    Friend Property Konto() As CBaseKonto
        Get
            Return mvarKonto
        End Get
        Set(value As CBaseKonto)
            mvarKonto = value
        End Set
    End Property
    Friend Property Kwota() As Decimal
        Get
            Return mvarKwota
        End Get
        Set(value As Decimal)
            mvarKwota = value
        End Set
    End Property
    Friend Property KwotaWn() As Decimal
        Get
            Return mvarKwotaWn
        End Get
        Set(value As Decimal)
            mvarKwotaWn = value
        End Set
    End Property
    Friend Property KwotaMa() As Decimal
        Get
            Return mvarKwotaMa
        End Get
        Set(value As Decimal)
            mvarKwotaMa = value
        End Set
    End Property
    Friend Property Opis() As String
        Get
            Return mvarOpis
        End Get
        Set(value As String)
            mvarOpis = value
        End Set
    End Property
    Friend ReadOnly Property Pozycje As Collection
        Get
            Return mvarPozycje
        End Get
    End Property

#End Region
End Class
