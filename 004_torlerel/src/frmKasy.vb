' A list window over tbKasy, whose overrides supply frmBaseListV with its SQL, its row formatting,
' the DefKasa security role, and a factory that turns a selected item's tag into a CKasa with its
' frmKasa editor.
Imports System.Windows.Forms

Public NotInheritable Class frmKasy
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The older ContextMenu is cleared because, when it is set, it takes precedence over
        ' ContextMenuStrip.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CKasa(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmKasa()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DefKasa)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbKasy ORDER BY Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow("Symbol") & " " & lObjRow("Nazwa")
        lObjListVItem.SubItems.Add(lObjRow("Opis"))
        ' PVGetDbItem reads this Id back to load the matching CKasa.
        lObjListVItem.Tag = New CTag((CType(lObjRow("Id"), Integer)))
    End Sub

End Class
