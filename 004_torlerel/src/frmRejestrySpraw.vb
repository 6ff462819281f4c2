' Supplies the hooks a base list form overrides for case registers. It loads all rows of
' tbRejestrySpraw sorted by Nazwa and turns each row into a list item. It builds a CRejestrSpraw
' from a selected item's tag, names frmRejestrSpraw as the edit form, and names the security role
' that applies.
Imports System.Windows.Forms


Public NotInheritable Class frmRejestrySpraw

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old ContextMenu is cleared so that only the base strip menu is shown.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As torlerel.CTag) As torlerel.CBaseDbObject
        Return New CRejestrSpraw(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
        Return New frmRejestrSpraw
    End Function

    Protected Overrides Function PVGetSecurityRole() As torlerel.CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SekretariatDefRejestrySpraw)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbRejestrySpraw " & _
            "ORDER BY Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjRow As DataRow)
        lObjListVItem.Text = lObjRow("Symbol")
        lObjListVItem.SubItems.Add(CStr(lObjRow("Nazwa")))

        ' PVGetDbItem later reads this Id from the tag to load the record.
        Dim l_Id As Integer = lObjRow("Id")
        lObjListVItem.Tag = New CTag(l_Id)
        lObjListVItem.ImageIndex = 0
    End Sub

End Class
