' Base collection of register records, linked to their owning report item through the IdPozycji
' column.
Option Explicit On
Option Strict On

Public MustInherit Class CBaseRejestryPozycjiRaportu
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CBasePozycjaRaportu)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPozycji"
        End Get
    End Property

End Class
