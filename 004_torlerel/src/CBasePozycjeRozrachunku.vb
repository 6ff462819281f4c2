' Collection of the positions belonging to one settlement. It reads the positions by
' IdRozrachunkuWn or by IdRozrachunkuMa, depending on the parent settlement's type, and totals
' their remaining interest.
Imports torlerel.CApp

Public MustInherit Class CBasePozycjeRozrachunku
    Inherits CBaseDbCollection
    Friend Sub New(lObjParent As CBaseRozrachunek)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            ' Parent must be a CBaseRozrachunek for the cast; a type other than Wn or Ma yields an
            ' empty field name.
            Select Case CType(Parent, CBaseRozrachunek).Typ
                Case eTypRozrachunku.Wn
                    ParentFieldName = "IdRozrachunkuWn"
                Case eTypRozrachunku.Ma
                    ParentFieldName = "IdRozrachunkuMa"
                Case Else
                    ParentFieldName = ""
            End Select
        End Get
    End Property
    Friend ReadOnly Property KwotaOdsetekPozostala As Decimal
        Get
            Dim lObj As CBasePozycjaRozrachunku
            Dim lKwota As Decimal = 0
            If Count > 0 Then
                With Me
                    For Each lObj In Me
                        ' Sums each position's remaining interest; an empty collection gives 0.
                        lKwota += lObj.KwotaOdsetekPozostala
                    Next
                End With
            End If
            KwotaOdsetekPozostala = lKwota
        End Get
    End Property
    Friend Function JestDokumentZaplaty() As Boolean
    End Function
End Class
