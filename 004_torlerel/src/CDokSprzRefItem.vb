' Reference item stored in tbDokSprzRefItems; all behaviour comes from CBaseRefObject, and this
' class has no constructor that loads by id.
Option Strict On
Option Explicit On

Public Class CDokSprzRefItem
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

    Protected Overrides Function TableName() As String
        TableName = "tbDokSprzRefItems"
    End Function

End Class
