''' <summary>
''' Lists member types from tbRodzajeCzlonkow in a list view ordered by Id and opens each one in
''' frmRodzajCzlonka. Each row's Id is stored in its item's CTag, which PVGetDbItem reads back to
''' load that type.
''' </summary>
Public NotInheritable Class frmRodzajeCzlonkow

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' Clears the old-style context menu so the base form's ContextMenuStrip is the only menu
        ' on the list.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CRodzajCzlonka(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRodzajCzlonka
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DzialCzlonkowski)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        Me.SqlCommandText = "SELECT * FROM tbRodzajeCzlonkow ORDER BY Id"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("Nazwa"), String)
        ' The Id kept here is what PVGetDbItem later uses to build the CRodzajCzlonka.
        lObjListVItem.Tag = New CTag(CType(lObjRow("Id"), Integer))
        lObjListVItem.ImageIndex = 0
    End Sub
End Class
