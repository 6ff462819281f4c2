' Reference item stored in tbDokKasRefItems; CBaseRefObject provides the behaviour, and this class
' adds constructors and the table name.
Option Strict On
Option Explicit On

Public Class CDokKasRefItem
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
    ''' Loads the row only for a positive id; zero or a negative id gives an empty item.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so loading already runs with the parent in place.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Builds the item from a document and a global reference item through the base constructor.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDokument, ByVal lObjGlobalRefItem As CGlobalRefItem)
        MyBase.New(lObjParent, lObjGlobalRefItem)
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbDokKasRefItems"
    End Function

End Class
