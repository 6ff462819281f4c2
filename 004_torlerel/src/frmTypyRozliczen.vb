''' <summary>
''' List form for settlement types. It queries tbTypyRozliczen, maps a row's tag Id to a
''' CTypRozliczenia edited in frmTypRozliczenia, and gates access with the TypyRozliczen role,
''' leaving row rendering to the base form.
''' </summary>
Public NotInheritable Class frmTypyRozliczen
    Inherits frmBaseListV

    Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ' objekt bazodanowy dla bieżącego wiersza
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CTypRozliczenia(lObjTag.Id)
    End Function

    ' formularz danych obiektu bazodanowego
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypRozliczenia
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.TypyRozliczen)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' There is no ORDER BY, so rows appear in whatever order the database returns them.
        SqlCommandText = "SELECT * FROM tbTypyRozliczen"
    End Sub

End Class
