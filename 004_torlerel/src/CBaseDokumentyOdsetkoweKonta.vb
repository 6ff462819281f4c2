' Collection of interest documents for one account, with a posted or unposted flag fixed at
' construction. Its Kwota adds up the amounts of the documents it holds.
Imports torlerel.CApp

Public MustInherit Class CBaseDokumentyOdsetkoweKonta
    Inherits CBaseDbCollection
    Private mvarKonto As CBaseKonto
    ''' <summary>
    ''' The flag is set once in the constructor and exposed read-only.
    ''' </summary>
    Private mvarZaksiegowane As YesNo = YesNo.No
    Friend Sub New(lObjDb As CDb, lObjKonto As CBaseKonto, lZaksiegowane As YesNo)
        MyBase.New(lObjDb)
        mvarKonto = lObjKonto
        mvarZaksiegowane = lZaksiegowane
    End Sub
    Friend ReadOnly Property Zaksiegowane As YesNo
        Get
            Zaksiegowane = mvarZaksiegowane
        End Get
    End Property
    Friend ReadOnly Property Konto As CBaseKonto
        Get
            Konto = mvarKonto
        End Get
    End Property
    Public ReadOnly Property Kwota As Decimal
        Get
            Dim lObj As CBaseDokumentOdsetkowy
            Dim lKwota As Decimal = 0
            If Count > 0 Then
                With Me
                    ' Each item must be a CBaseDokumentOdsetkowy or the loop's cast fails; an
                    ' empty collection gives 0.
                    For Each lObj In Me
                        lKwota += lObj.Kwota
                    Next
                End With
            End If
            Kwota = lKwota
        End Get
    End Property
    Protected Overrides Function TableName() As String
        TableName = ""
    End Function
End Class
