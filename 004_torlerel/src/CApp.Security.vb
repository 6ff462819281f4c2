' Declares CApp's AddDelete enum, distinguishing an add from a delete.
Imports torlerel.ksiegaAPI
Partial Public Class CApp
    Public Enum AddDelete
        Add
        Delete
    End Enum
End Class
