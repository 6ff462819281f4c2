''' <summary>
''' Supplies the hooks a base list form overrides for contract registers. It loads all rows of
''' tbRejestryUmow sorted by Nazwa and shows Symbol with Nazwa as a second column. The row Id is
''' kept in a CTag, which PVGetDbItem turns into a CRejestrUmow for editing in frmRejestrUmow, under
''' the SekretariatDefRejestryUmow role.
''' </summary>
Public NotInheritable Class frmRejestryUmow

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As torlerel.CTag) As torlerel.CBaseDbObject
        Return New CRejestrUmow(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
        Return New frmRejestrUmow
    End Function

    Protected Overrides Function PVGetSecurityRole() As torlerel.CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SekretariatDefRejestryUmow)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbRejestryUmow " & _
            "ORDER BY Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjRow As DataRow)
        lObjListVItem.Text = lObjRow("Symbol")
        lObjListVItem.SubItems.Add(CStr(lObjRow("Nazwa")))

        Dim l_Id As Integer = lObjRow("Id")
        lObjListVItem.Tag = New CTag(l_Id)
        lObjListVItem.ImageIndex = 0
    End Sub

End Class
