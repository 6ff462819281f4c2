''' <summary>
''' Lists document line descriptions from tbOpisyPozycjiDokumentow, ordered by Sort and then Nazwa.
''' The Id in a row's tag loads a COpisPozycjiDokumentu, which opens in frmOpisPozycjiDokumentu. The
''' DokumentyKsiegowe security role controls access.
''' </summary>
Public NotInheritable Class frmOpisyPozycjiDokumentow
    Inherits frmBaseListV

#Region "Overrides"

    Protected Overrides Function SqlCommand() As CSqlCommand

        SqlCommand = New CSqlCommand _
            (
                "SELECT * ", _
                "FROM tbOpisyPozycjiDokumentow", _
                "ORDER BY Sort, Nazwa" _
            )

    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New COpisPozycjiDokumentu(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmOpisPozycjiDokumentu()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKsiegowe)
    End Function

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old-style ContextMenu is cleared so that only the base strip menu appears on the
        ' list.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

#End Region

End Class
