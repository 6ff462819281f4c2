''' <summary>
''' Lists the rows of tbTypyDokumentowPozaksiegowych with Symbol and Nazwa columns. It opens
''' frmTypDokumentuPozaksiegowego on a CTypDokumentuPozaksiegowego that is loaded by the Id stored
''' in each item's CTag. Access is governed by the TypyDokumentowPozaksiegowych role.
''' </summary>
Public NotInheritable Class FrmTypyDokumentowPozaksiegowych
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ' Replaces any ContextMenu with the base form's strip, so only BaseCtxMnuStrip appears on
        ' right-click.
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CTypDokumentuPozaksiegowego(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypDokumentuPozaksiegowego
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(objApp.Db, CSecurityRoles.eRoleValue.TypyDokumentowPozaksiegowych)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Symbol"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Nazwa"))
        ' PVGetDbItem later reads this Id to load the record.
        lObjListVItem.Tag = New CTag(CType(lObjRow.Item("Id"), Integer))
    End Sub

    Protected Overrides Sub PVBeforeFillListV()
        ' With no ORDER BY, rows appear in whatever order the database returns them.
        Me.SqlCommandText = "SELECT * FROM tbTypyDokumentowPozaksiegowych"
    End Sub
End Class
