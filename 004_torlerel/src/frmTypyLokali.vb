''' <summary>
''' List form for CTypLokalu records: it hooks the base list form so a row's tag Id builds a
''' CTypLokalu, edits open in frmDbItemSort, and access is checked against the TypyLokali role.
''' </summary>
Public NotInheritable Class frmTypyLokali
    Inherits frmBaseListV

    Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' WinForms shows a legacy ContextMenu in preference to a ContextMenuStrip, so clearing it
        ' first makes right-click show the base strip.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ' objekt bazodanowy dla bieżącego wiersza
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CTypLokalu(lObjTag.Id)
    End Function

    ' formularz danych obiektu bazodanowego
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmDbItemSort
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.TypyLokali)
    End Function

End Class
