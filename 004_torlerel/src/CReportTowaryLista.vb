''' <summary>
''' Goods list report "TowaryLista", optionally limited to one goods group.
''' </summary>
Public Class CReportTowaryLista
    Inherits CBaseReportTowary

    Public Sub New(Optional ByVal lObjGrupaTowarow As CGrupaTowarow = Nothing)
        MyBase.New("TowaryLista", lObjGrupaTowarow)
    End Sub

End Class
