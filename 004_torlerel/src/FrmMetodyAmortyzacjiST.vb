''' <summary>
''' Lists tbMetodyAmortyzacjiST rows, ordered by Sort and then Nazwa, using the frmBaseListV
''' machinery. Each row's Id is kept in a CTag. PVGetDbItem uses that Id to load a
''' CMetodaAmortyzacjiST, which is edited in FrmMetodaAmortyzacjiST. Access is tied to the
''' STDefiniowanie role.
''' </summary>
Public NotInheritable Class FrmMetodyAmortyzacjiST
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old-style ContextMenu is cleared, leaving only the base form's ContextMenuStrip on
        ' the list.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim LObj As CMetodaAmortyzacjiST
        LObj = New CMetodaAmortyzacjiST(ObjApp.Db)
        LObj.Fill(lObjTag.Id)
        Return LObj
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmMetodaAmortyzacjiST()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))

        ' This Id is the value PVGetDbItem later receives to reload the record.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub


End Class
