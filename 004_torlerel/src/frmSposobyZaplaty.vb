''' <summary>
''' List form over tbSposobyZaplaty made of overrides for the PVCtrls.frmBaseListV base:
''' PVBeforeFillListV sets the query that fills the list, sorted by Sort then Nazwa; PVGetDbItem
''' builds a CSposobZaplaty from a row tag's Id; PVGetFormDbItem returns a new frmSposobZaplaty
''' editor; and PVGetSecurityRole ties access to the SposobyZaplaty role.
''' </summary>
Public NotInheritable Class frmSposobyZaplaty
    Inherits PVCtrls.frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overloads Overrides Function PVGetDbItem(ByVal lObjTag As PVBaseApp.CTag) As PVBaseApp.CBaseDbObject
        Return New CSposobZaplaty(lObjTag.Id)
    End Function

    Protected Overloads Overrides Function PVGetFormDbItem() As PVCtrls.frmBaseDbItem
        Return New frmSposobZaplaty()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SposobyZaplaty)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        Me.SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbSposobyZaplaty ORDER BY Sort, Nazwa"
    End Sub

End Class
