' Lists the rows of tbWzorceKs, sorted by Nazwa, in the inherited list view. A row's tag Id opens
' a CWzorzecKs object in a frmWzorzecKs form, under the DokumentyKsiegowe security role.
Imports torlerel.CSecurityRoles

Public NotInheritable Class frmWzorceKs
    Inherits torlerel.frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old-style ContextMenu is cleared before the inherited strip is attached, so the
        ' strip is the only menu left on the list.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CWzorzecKs(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmWzorzecKs
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(torlerel.MdlMain.ObjApp.Db, eRoleValue.DokumentyKsiegowe)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbWzorceKs ORDER BY Nazwa"
    End Sub
End Class
