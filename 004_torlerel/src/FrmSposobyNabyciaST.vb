''' <summary>
''' Lists the tbSposobyNabyciaST rows, sorted by Sort and then Nazwa, as items showing Nazwa and
''' Opis. Each item carries its Id in a CTag. PVGetDbItem takes that tag to fill a CSposobNabyciaST,
''' which pairs with the FrmSposobNabyciaST edit form. Access is checked against the STDefiniowanie
''' role.
''' </summary>
Public NotInheritable Class FrmSposobyNabyciaST
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Setting ContextMenu to Nothing leaves only the base ContextMenuStrip on the list.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip

    End Sub


    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        Dim lObjSpos As New CSposobNabyciaST(ObjApp.Db)
        lObjSpos.Fill(lObjTag.Id)
        Return lObjSpos

    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return New FrmSposobNabyciaST

    End Function


    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()

        Me.SqlCommandText = "SELECT * FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa"

    End Sub
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)

        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))
        ' The CTag stores the key that PVGetDbItem later passes to Fill, so Id must convert to
        ' Integer.
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
        lObjListVItem.ImageIndex = 0

    End Sub
End Class
