''' <summary>
''' Wn settlement position for booked settlements, sharing tbPozycjeRozrachunkowKs with the Ma
''' positions. FillObjectFromDb reads the owning Wn settlement as Parent unless one was given, and
''' it reads the opposite settlement from IdRozrachunkuMa. It then rebuilds the interest-note
''' collection bound to this object.
''' </summary>
Public Class CPozycjaRozrachunkuKsWn
    Inherits CBasePozycjaRozrachunkuWn
    Friend Sub New()
        MyBase.New()
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' Only a positive id triggers Fill; otherwise the object stays blank.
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
        Return "tbPozycjeRozrachunkowKs"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CPozycjaRozrachunkuKsWn"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozliczenie rozrachunku"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CRozrachunekKs(Db)
            Parent.Fill(CInt(lObjRow("IdRozrachunkuWn")))
        End If

        Me.RozrachunekMa = New CRozrachunekKs(Db)
        Me.RozrachunekMa.Fill(CInt(lObjRow("IdRozrachunkuMa")))

        ' Recreated last, so the collection is built after every field is filled.
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkoweKs(Me)
    End Sub

End Class
