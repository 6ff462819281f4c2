''' <summary>
''' Wn settlement position for off-book settlements in tbPozycjeRozrachunkowPoza, mirroring
''' CPozycjaRozrachunkuPozaMa with the roles swapped. FillObjectFromDb reads Parent from
''' IdRozrachunkuWn when none was given, and it reads the opposite Ma settlement from
''' IdRozrachunkuMa. It then rebuilds the off-book interest-note collection.
''' </summary>
Public Class CPozycjaRozrachunkuPozaWn
    Inherits CBasePozycjaRozrachunkuWn

#Region "Inicjalizacja"

    Friend Sub New()
        MyBase.New()
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkowePoza(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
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
        ' Parent is assigned before Fill so the fill keeps it and does not read the owning
        ' settlement again.
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

#End Region

#Region "Overrides BaseObject"

    Protected Overrides Function TableName() As String
        Return "tbPozycjeRozrachunkowPoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CPozycjaRozrachunkuPozaWn"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rozliczenie rozrachunku"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Parent) Then
            Parent = New CRozrachunekPoza(Db)
            Parent.Fill(CInt(lObjRow("IdRozrachunkuWn")))
        End If
        Me.RozrachunekMa = New CRozrachunekPoza(Db)
        ' CInt on these columns needs a non-null value; the Ma settlement is filled with this
        ' object's Db.
        Me.RozrachunekMa.Fill(CInt(lObjRow("IdRozrachunkuMa")))
        Me.DokumentyOdsetkowe = New CDokumentyOdsetkowePoza(Me)
    End Sub

#End Region

End Class
