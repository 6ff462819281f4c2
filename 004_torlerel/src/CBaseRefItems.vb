' CBaseRefItems.vb - kolekcja elementów tego samego dokumentu

Option Explicit On

Public MustInherit Class CBaseRefItems
    Inherits CBaseDbCollection

    ''' <summary>
    ''' Child rows are selected where IdDokumentu equals the parent document's Id, through
    ''' FillCollection's parent-field query.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdDokumentu"
        End Get
    End Property

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(CType(lObjParent, CBaseDbObject))
    End Sub
End Class
