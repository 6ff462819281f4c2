''' <summary>
''' Ma settlement position for booked settlements, kept in tbPozycjeRozrachunkowKs alongside the Wn
''' positions. After the base fills its fields, FillObjectFromDb does three things. It reads the
''' owning Ma settlement as Parent unless one was given, and it reads the matching Wn settlement
''' from IdRozrachunkuWn. It then rebuilds the interest-note collection so it is bound to the filled
''' object.
''' </summary>
Public Class CPozycjaRozrachunkuKsMa
    Inherits CBasePozycjaRozrachunkuMa
    Friend Sub New()
        MyBase.New()
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' Replaces the collection made in the chained constructor, now that Db is set.
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbPozycjeRozrachunkowKs"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CPozycjaRozrachunkuKsMa"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozliczenie rozrachunku Ma"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CRozrachunekKs(Db)
            Parent.Fill(CInt(lObjRow("IdRozrachunkuMa")))
        End If

        Me.RozrachunekWn = New CRozrachunekKs(Db)
        Me.RozrachunekWn.Fill(CInt(lObjRow("IdRozrachunkuWn")))

        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub

End Class
