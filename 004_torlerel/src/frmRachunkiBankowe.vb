''' <summary>
''' Adapts the base list form to bank accounts by overriding its hooks: after the base load it swaps
''' the list's ContextMenu for BaseCtxMnuStrip, builds a CRachunekBankowy from a list tag, supplies
''' frmRachunekBankowy as the item form, and returns the RachunkiBankowe security role on the
''' application database.
''' </summary>
Public NotInheritable Class frmRachunkiBankowe
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        'wyłączenie menu kontekstowego
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        ' The list tag Id is the bank account id.
        Return New CRachunekBankowy(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRachunekBankowy
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        With ObjApp
            Return New CSecurityRole(.Db, CSecurityRoles.eRoleValue.RachunkiBankowe)
        End With
    End Function

End Class
