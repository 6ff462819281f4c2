''' <summary>
''' Edit form opened from FrmMiejscaUzytkowaniaST, with all behaviour inherited from frmDbItemSort.
''' </summary>
Public NotInheritable Class FrmMiejsceUzytkowaniaST
    Inherits frmDbItemSort

End Class
