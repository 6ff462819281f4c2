''' <summary>
''' Ma settlement position for off-book settlements in tbPozycjeRozrachunkowPoza, the off-book
''' counterpart of CPozycjaRozrachunkuKsMa. FillObjectFromDb reads the owning Ma settlement from
''' IdRozrachunkuMa only when no Parent was given. It always reads the opposite Wn settlement from
''' IdRozrachunkuWn, and it rebuilds the off-book interest-note collection last.
''' </summary>
Public Class CPozycjaRozrachunkuPozaMa
    Inherits CBasePozycjaRozrachunkuMa

    Friend Sub New()
        MyBase.New()
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkowePoza(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' Rebuilt here after Db is assigned, replacing the collection from the chained
        ' constructor.
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkowePoza(Me)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbPozycjeRozrachunkowPoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CPozycjaRozrachunkuPozaMa"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozliczenie rozrachunku Ma"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent passed to a constructor is kept; with none, IdRozrachunkuMa is read, so that
        ' column must not be null for CInt.
        If IsNothing(Parent) Then
            Parent = New CRozrachunekPoza(Db)
            Parent.Fill(CInt(lObjRow("IdRozrachunkuMa")))
        End If
        Me.RozrachunekWn = New CRozrachunekPoza(Db)
        Me.RozrachunekWn.Fill(CInt(lObjRow("IdRozrachunkuWn")))
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkowePoza(Me)
    End Sub

End Class
