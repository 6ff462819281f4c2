''' <summary>
''' Parameter form adding nothing to what frmBaseItem provides.
''' </summary>
Public Class frmRozrachunkiKsNaDzienParams
    Inherits frmBaseItem

End Class
