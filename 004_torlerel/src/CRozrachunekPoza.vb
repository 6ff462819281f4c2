''' <summary>
''' Off-book settlement over a single off-book entry, kept in tbRozrachunkiPoza with
''' CPozycjeRozrachunkuPoza positions bound to it. ProtGetZapis supplies that entry as a
''' CZapisPozaksiegowy, and Kwota and Opis come straight from it. When a parent is set, Typ follows
''' the parent entry's TypZapisu.
''' </summary>
Public Class CRozrachunekPoza
    Inherits CBaseRozrachunek


    Friend Sub New()
        MyBase.New()
        Me.Pozycje = New CPozycjeRozrachunkuPoza(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        Me.Pozycje = New CPozycjeRozrachunkuPoza(Me)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRozrachunkiPoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CRozrachunekPoza"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozrachunek pozaksięgowy"
    End Function
    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Rebuilt after the base fill so the positions are bound to the loaded settlement.
        Pozycje = New CPozycjeRozrachunkuPoza(Me)
    End Sub
    Protected Overrides Function ProtGetZapis(ByVal lIntId As Int32) As CBaseZapis
        Dim lObjZapisPozaksiegowy As New CZapisPozaksiegowy(Db)
        lObjZapisPozaksiegowy.Fill(lIntId)
        Return lObjZapisPozaksiegowy
    End Function
    Public Overrides ReadOnly Property Kwota() As Decimal
        Get
            ' Entry amounts are signed, as Zaksieguj writes negatives, so -150 and 150 both give
            ' 150 here.
            Return Math.Abs(CType(Zapis, CZapisPozaksiegowy).Kwota)
        End Get
    End Property

    Public Overrides ReadOnly Property Opis() As String
        Get
            Return CType(Zapis, CZapisPozaksiegowy).Opis
        End Get
    End Property

    Public Overrides Function CreatePozycjaRozrachunkuWn() As CBasePozycjaRozrachunkuWn
        Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn
        lObjPozycjaRozrachunku = New CPozycjaRozrachunkuPozaWn(Me)
        Return lObjPozycjaRozrachunku
    End Function
    Public Overrides Property Typ() As CApp.eTypRozrachunku
        Get
            If Not IsNothing(Parent) Then
                ' Wn and Ma map to the matching settlement type and are stored in the base. Any
                ' other TypZapisu leaves the stored value, which is also what is returned when
                ' there is no parent.
                Select Case CType(Parent, CZapisPozaksiegowy).TypZapisu
                    Case CApp.WnMa.Wn
                        MyBase.Typ = CApp.eTypRozrachunku.Wn
                    Case CApp.WnMa.Ma
                        MyBase.Typ = CApp.eTypRozrachunku.Ma
                End Select
            End If
            Typ = MyBase.Typ
        End Get
        Set(ByVal Value As CApp.eTypRozrachunku)
            MyBase.Typ = Value
        End Set
    End Property
End Class
