''' <summary>
''' Supplies the list form's hooks: a row's tag id builds a CKraj, editing opens a new FrmKraj,
''' access uses the Kraje security role, and loading swaps the list's classic context menu for the
''' base strip.
''' </summary>
Public NotInheritable Class frmKraje
    Inherits frmBaseListV

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New CKraj(lObjTag.Id)
    End Function
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New FrmKraj
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Kraje)
    End Function

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        MyBase.ListV.ContextMenu = Nothing
        MyBase.ListV.ContextMenuStrip = MyBase.BaseCtxMnuStrip
    End Sub

End Class
