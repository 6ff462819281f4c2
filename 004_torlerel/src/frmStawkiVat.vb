' Lists records in the inherited ListV by overriding the base form's hooks: PVFillListVItem shows
' each row's Nazwa, Stawka and Opis and stores its Id in a CTag, which PVGetDbItem later reads
' back to build the CStawkaVat to open in a frmStawkaVat window. On load, the plain context menu
' is dropped for BaseCtxMnuStrip, and access is checked against the StawkiVat role.
Partial Public NotInheritable Class frmStawkiVat

    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New CStawkaVat(lObjTag.Id)
    End Function
    'function used to get proper form window
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmStawkaVat
    End Function
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.StawkiVat)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, _
  ByVal lObjRow As DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Stawka"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Opis"))
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
    End Sub

End Class
