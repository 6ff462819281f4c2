' Reference item bound to tbDokCzRefItems; loading and saving are inherited from CBaseRefObject,
' and only the table name is supplied here.
Option Strict On
Option Explicit On

Public Class CDokCzRefItem
    Inherits CBaseRefObject

    Friend Sub New()
        'pusty obiekt
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Hands the owning document and the global reference item to the base constructor, which
    ''' decides how they are linked.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDokument, ByVal lObjGlobalRefItem As CGlobalRefItem)
        MyBase.New(lObjParent, lObjGlobalRefItem)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbDokCzRefItems"
    End Function
End Class
