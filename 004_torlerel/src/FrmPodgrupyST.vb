''' <summary>
''' Lists fixed-asset subgroups, each paired with its parent group, ordered by group sort and name
''' and then by subgroup sort and name. On load, the list's plain context menu is replaced with the
''' shared strip from the base form. Each row shows the group name first and the subgroup name
''' second, and carries the subgroup Id in its CTag. PVGetDbItem uses that Id to load a CPodgrupaST,
''' which is edited in FrmPodgrupaST. Access is governed by the STDefiniowanie security role.
''' </summary>
Public NotInheritable Class FrmPodgrupyST
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjPodgrupaST As CPodgrupaST = New CPodgrupaST(MdlMain.ObjApp.Db)
        lObjPodgrupaST.Fill(lObjTag.Id)
        Return lObjPodgrupaST
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmPodgrupaST
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        Me.SqlCommandText = "SELECT PG.Id, PG.Nazwa AS NazwaPodgrupy, G.Nazwa AS NazwaGrupy" & _
                             " FROM tbPodgrupyST AS PG INNER JOIN tbGrupyST AS G ON PG.IdGrupyST = G.Id" & _
                             " ORDER BY G.Sort, G.Nazwa, PG.Sort, PG.Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow("NazwaGrupy"))
        lObjListVItem.SubItems.Add(CStr(lObjRow("NazwaPodgrupy")))
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub

End Class
