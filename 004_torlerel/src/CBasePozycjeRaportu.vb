''' <summary>
''' Base collection of report items whose rows point to their parent item through IdParent and come
''' back ordered by the Sort column.
''' </summary>
Public MustInherit Class CBasePozycjeRaportu
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CBasePozycjaRaportu)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdParent"
        End Get
    End Property

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    Friend Sub SetSortAndPozFieldsFromIndex()
        Dim lObjPozycjaRaportu As CBasePozycjaRaportu

        ' Each item resets its own Sort and Poz fields; an empty collection changes nothing.
        For Each lObjPozycjaRaportu In Me
            lObjPozycjaRaportu.SetSortAndPozFieldsFromIndex()
        Next
    End Sub

End Class
