''' <summary>
''' Edits an estate (name, order, description). All editing behaviour comes from frmDbItemSort.
''' </summary>
Public NotInheritable Class frmOsiedle
    Inherits frmDbItemSort

End Class
