''' <summary>
''' Lists COsiedle records, opening each in frmOsiedle and loading it by the Id kept in the row's
''' CTag, with access tied to the Osiedla security role; the list uses the base form's strip as its
''' context menu.
''' </summary>
Public NotInheritable Class frmOsiedla
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overloads Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overloads Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New COsiedle(lObjTag.Id)
    End Function

    Protected Overloads Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmOsiedle
    End Function

    Protected Overloads Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Osiedla)
    End Function

End Class
