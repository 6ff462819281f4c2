' Lists component sets. Each override gives the base list one piece: the context menu, an item
' built from a row tag's Id, the edit form, and the security role for access checks.
Partial Public Class frmZestawySkladnikow
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' Powiazujemy menu kontekstowe z ListV
        ListV.ContextMenu = Nothing
        ' The old ContextMenu is cleared first, so only the base strip stays attached to the list.
        ListV.ContextMenuStrip = BaseCtxMnuStrip

    End Sub

    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim ZestawySkladnikow As CZestawSkladnikow

        ZestawySkladnikow = New CZestawSkladnikow(lObjTag.Id)
        Return ZestawySkladnikow

    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Dim FormZestawSkladnikow As frmZestawSkladnikow

        FormZestawSkladnikow = New frmZestawSkladnikow
        Return FormZestawSkladnikow

    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.ZestawySkladnikow)
    End Function

End Class
