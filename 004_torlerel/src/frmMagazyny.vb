' Lists warehouse records from tbMagazyny in a list view by overriding hooks of its base form. The
' hooks supply the query, fill one item per row, and turn an item's tag back into a CMagazyn. They
' also give the edit form to open and the security role.
Partial Public NotInheritable Class frmMagazyny


    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' WinForms shows ContextMenu rather than ContextMenuStrip when both are set, so it is
        ' cleared first.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CMagazyn(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return New frmMagazyn

    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SprzedazMagazynMagazyny)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' Rows are sorted by Sort, and rows with equal Sort values fall back to Nazwa.
        SqlCommandText = "SELECT * FROM tbMagazyny ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjRow As DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))
        ' PVGetDbItem reads this Id back to build the CMagazyn for the item.
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub
End Class
