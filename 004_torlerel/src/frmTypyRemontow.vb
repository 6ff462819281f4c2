''' <summary>
''' Shows tbTypyRemontow rows in a ListView, ordered by Sort and then by Nazwa, with Nazwa in the
''' first column and Opis beside it. The Id kept in each item's CTag is what PVGetDbItem uses to
''' build a CTypRemontu, while frmTypRemontu is returned as its edit form and DzialTechDef as the
''' role.
''' </summary>
Public NotInheritable Class frmTypyRemontow

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Without clearing ContextMenu, the older menu would take precedence over BaseCtxMnuStrip.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As DB.CBaseDbObject
        Return New CTypRemontu(lObjTag.Id)
    End Function
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypRemontu
    End Function
    Protected Overrides Function PVGetSecurityRole() As DB.CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DzialTechDef)
    End Function


    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbTypyRemontow ORDER BY Sort, Nazwa"
    End Sub
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, _
                                            ByVal lObjRow As System.Data.DataRow)
        ' A null Nazwa or Opis would make CStr throw while the list is filled.
        lObjListVItem.Text = CStr(lObjRow("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow("Opis")))
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub
#Region "User Code"

#End Region
End Class
