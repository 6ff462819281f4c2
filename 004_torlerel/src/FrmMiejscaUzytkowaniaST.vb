''' <summary>
''' Lists tbMiejscaUzytkowaniaST rows sorted by Sort and then Nazwa. Each list item carries its row
''' Id in a CTag, and PVGetDbItem uses it to fill a CMiejsceUzytkowaniaST. That object is edited in
''' FrmMiejsceUzytkowaniaST. Access requires the STDefiniowanie role.
''' </summary>
Public NotInheritable Class FrmMiejscaUzytkowaniaST
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Removing ContextMenu makes the ContextMenuStrip the only right-click menu.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbMiejscaUzytkowaniaST ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim LObj As CMiejsceUzytkowaniaST
        LObj = New CMiejsceUzytkowaniaST(ObjApp.Db)
        LObj.Fill(lObjTag.Id)
        Return LObj
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmMiejsceUzytkowaniaST()
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        ' Opis goes into the second column, beside Nazwa.
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))

        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub


End Class
