''' <summary>
''' List of export formats for payment order files. Each row opens in frmFormatEkspPP.
''' </summary>
Public NotInheritable Class frmFormatyEkspPP

    ''' <summary>
    ''' The list view's classic context menu is cleared and the base form's strip menu is set, so a
    ''' right-click shows BaseCtxMnuStrip.
    ''' </summary>
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ''' <summary>
    ''' The format is loaded by the Id that PVFillListVItem stores in each row's Tag.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CFormatEkspPP(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmFormatEkspPP
    End Function

    ''' <summary>
    ''' Access to this list is checked against the Przelewy role value in the application database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Przelewy)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' The columns read here must match the ones PVFillListVItem reads. Rows come in Id order.
        SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbFormatyEkspPP ORDER BY Id"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' Name fills the first column and the description the second. The Tag keeps the Id for
        ' PVGetDbItem.
        lObjListVItem.Text = CStr(lObjRow("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow("Opis")))
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub

End Class
