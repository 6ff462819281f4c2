''' <summary>
''' Lists bank records by loading every row of tbBanki ordered by Nazwa, showing each row's name and
''' Identyfikator with a CTag holding its Id, and supplies the CBank object, frmBank editor and
''' Przelewy security role through the base form's overridable hooks.
''' </summary>
Public NotInheritable Class frmBanki

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CBank(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmBank
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.Przelewy)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbBanki ORDER BY Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow.Item("Nazwa")
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Identyfikator")))
        ' PVGetDbItem reads this tag's Id to build the matching CBank.
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub

End Class
