''' <summary>
''' Booked settlement over a ledger entry, kept in tbRozrachunkiKs, whose positions are
''' CPozycjeRozrachunkuKs bound to it. ProtGetZapis supplies the entry as a CZapisKsiegowy, and
''' Kwota and Opis are derived from it. When a parent is set, Typ follows the parent entry's larger
''' side.
''' </summary>
Public Class CRozrachunekKs
    Inherits CBaseRozrachunek


    Friend Sub New()
        MyBase.New()
        Pozycje = New CPozycjeRozrachunkuKs(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        Pozycje = New CPozycjeRozrachunkuKs(Me)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRozrachunkiKs"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CRozrachunekKs"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozrachunek"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Positions are rebuilt after the base fill so they belong to the filled settlement.
        Pozycje = New CPozycjeRozrachunkuKs(Me)
    End Sub
    Protected Overrides Function ProtGetZapis(ByVal lIntId As Int32) As CBaseZapis
        Dim lObjZapisKs As New CZapisKsiegowy(Db)
        lObjZapisKs.Fill(lIntId)
        Return lObjZapisKs
    End Function


    Public Overrides ReadOnly Property Kwota() As Decimal
        Get
            ' Net of the two sides: Wn 300 with Ma 100 gives 200, and Wn 0 with Ma 200 also gives
            ' 200.
            Return Math.Abs(CType(Zapis, CZapisKsiegowy).KwotaWn - CType(Zapis, CZapisKsiegowy).KwotaMa)
        End Get
    End Property

    Public Overrides ReadOnly Property Opis() As String
        Get
            Return CType(Zapis, CZapisKsiegowy).PozycjaDokumentu.Opis
        End Get
    End Property

    Public Overrides Function CreatePozycjaRozrachunkuWn() As CBasePozycjaRozrachunkuWn
        Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn
        lObjPozycjaRozrachunku = New CPozycjaRozrachunkuKsWn(Me)
        CreatePozycjaRozrachunkuWn = lObjPozycjaRozrachunku
    End Function
    Public Overrides Property Typ() As CApp.eTypRozrachunku
        Get
            If Not IsNothing(Parent) Then
                ' Ties go to Ma: equal Wn and Ma give Ma. The derived value is written to the
                ' base, so it is still returned once Parent is cleared. Parent must be a
                ' CZapisKsiegowy for the cast.
                If CType(Parent, CZapisKsiegowy).KwotaWn > CType(Parent, CZapisKsiegowy).KwotaMa Then
                    MyBase.Typ = CApp.eTypRozrachunku.Wn
                Else
                    MyBase.Typ = CApp.eTypRozrachunku.Ma
                End If
            End If
            Typ = MyBase.Typ
        End Get
        Set(ByVal Value As CApp.eTypRozrachunku)
            MyBase.Typ = Value
        End Set
    End Property
End Class
