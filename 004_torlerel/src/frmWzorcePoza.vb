' The same list pattern as the tbWzorceKs form, applied to tbWzorcePoza. A row's Id becomes a
' CWzorzecPoza object, edited in frmWzorzecPoza, under the DokumentyPozaksiegowe role.
Imports torlerel.CSecurityRoles

Public NotInheritable Class frmWzorcePoza
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CWzorzecPoza(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmWzorzecPoza
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(torlerel.MdlMain.ObjApp.Db, eRoleValue.DokumentyPozaksiegowe)
    End Function

    ''' <summary>
    ''' The query runs before the list is filled and returns Id, Nazwa and Opis in Nazwa order,
    ''' matching the columns the base list expects.
    ''' </summary>
    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbWzorcePoza ORDER BY Nazwa"
    End Sub
End Class
