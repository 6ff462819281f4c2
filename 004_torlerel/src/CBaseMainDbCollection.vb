'CBaseMainDbCollection.vb - zachowanie główne dla każdej kolekcji

Option Explicit On

''' <summary>
''' Base for collections built directly on a database rather than a parent object.
''' </summary>
Public MustInherit Class CBaseMainDbCollection
    Inherits CBaseDbCollection

#Region "Ctor"
    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub
#End Region

End Class
