' Base collection of user items belonging to one report, selecting only rows whose report id
' matches the parent and whose type code matches the subclass's Typ.
Namespace SFKrs_1_0
Public MustInherit Class CSFKrsBasePozycjeUzytkownika
    Inherits CBaseDbCollection

    Protected MustOverride ReadOnly Property Typ As CSFKrsBasePozycjaUzytkownika.eTyp

    Friend Sub New(lObjParent As CSFKrsSprawozdanie)
        MyBase.New(CType(lObjParent, CBaseDbObject))
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdSprawozdania"
        End Get
    End Property

    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            ' For example, a parent with Id 15 and type WprDoSprFin gives "IdSprawozdania = 15 AND
            ' Typ = 1".
            Return "IdSprawozdania = " & CStr(Parent.Id) & " AND Typ = " & CStr(CInt(Typ))
        End Get
    End Property
End Class
End Namespace
