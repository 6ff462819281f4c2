''' <summary>
''' Lists the rows of tbRodzajeDokumentowST by filling base-class hooks, sorted by Sort and then
''' Nazwa, showing Symbol with Nazwa as a sub-item and storing each row's Id in a CTag. That Id is
''' later used to fill a CRodzajDokumentuST record, which FrmRodzajDokumentuST edits. On load,
''' BaseCtxMnuStrip replaces the list's classic context menu, and access is checked against the
''' STDefiniowanie role.
''' </summary>
Public NotInheritable Class FrmRodzajeDokumentowST

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbRodzajeDokumentowST ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim lObjRodzaj As New CRodzajDokumentuST(MdlMain.ObjApp.Db)
        lObjRodzaj.Fill(lObjTag.Id)
        Return lObjRodzaj
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmRodzajDokumentuST
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, lObjRow As DataRow)
        lObjListVItem.Text = CStr(lObjRow("Symbol"))
        lObjListVItem.SubItems.Add(CStr(lObjRow("Nazwa")))
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub
End Class
