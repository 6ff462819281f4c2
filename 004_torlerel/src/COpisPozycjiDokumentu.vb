''' <summary>
''' A sortable database item mapped to tbOpisyPozycjiDokumentow. It adds no columns of its own, so
''' loading and saving rest entirely on CBaseDbItemSort.
''' </summary>
Public Class COpisPozycjiDokumentu
    Inherits CBaseDbItemSort

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbOpisyPozycjiDokumentow"
    End Function

    Public Overrides Function FriendName() As String
        Return "Opis pozycji dokumentu księgowego"
    End Function

End Class
