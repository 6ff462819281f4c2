''' <summary>
''' Lists cash document types by filling hooks of a base list form. PVBeforeFillListV sets a query
''' over tbTypyDokumentowKasowych sorted by Sort. PVFillListVItem shows Symbol, Nazwa and Opis for
''' each row and keeps the row Id in a CTag. PVGetDbItem turns that tag's Id into a
''' CTypDokumentuKasowego. Items are edited in frmTypDokumentuKasowego under the DefKasa security
''' role.
''' </summary>
Public NotInheritable Class frmTypyDokumentowKasowych

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        Return New CTypDokumentuKasowego(lObjTag.Id)

    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return New frmTypDokumentuKasowego

    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DefKasa)

    End Function

    Protected Overrides Sub PVBeforeFillListV()

        Me.SqlCommandText = "SELECT * FROM tbTypyDokumentowKasowych ORDER BY Sort"

    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)

        lObjListVItem.Text = lObjRow.Item("Symbol")
        lObjListVItem.SubItems.Add(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Opis"))
        lObjListVItem.Tag = New CTag(lObjRow.Item("Id"))

    End Sub

End Class
