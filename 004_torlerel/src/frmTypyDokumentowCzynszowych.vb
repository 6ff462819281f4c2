''' <summary>
''' Lists the rows of tbTypyDokumentowCzynszowych sorted by Symbol, each list item showing Symbol
''' and Nazwa. The row Id kept in the item's CTag is what PVGetDbItem uses to build a
''' CTypDokumentuCzynszowego for frmTypDokumentuCzynszowego. Access is checked against the
''' TypyNaliczen role.
''' </summary>
Public NotInheritable Class frmTypyDokumentowCzynszowych
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Clears ContextMenu before assigning the strip, so right-click shows only the base form's
        ' BaseCtxMnuStrip.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CTypDokumentuCzynszowego(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypDokumentuCzynszowego
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(objApp.Db, CSecurityRoles.eRoleValue.TypyNaliczen)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Symbol"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Nazwa"))

        ' This Id is the only link from a list item back to its record; PVGetDbItem reads it.
        lObjListVItem.Tag = New CTag(CType(lObjRow.Item("Id"), Integer))
    End Sub

    Protected Overrides Sub PVBeforeFillListV()
        Me.SqlCommandText = "SELECT * FROM tbTypyDokumentowCzynszowych ORDER BY Symbol"
    End Sub
End Class
