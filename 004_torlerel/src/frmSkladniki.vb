''' <summary>
''' A list window for the records in tbSkladniki, built on hooks of its base form. PVBeforeFillListV
''' puts the query into SqlCommandText, and PVFillListVItem turns one result row into a list item
''' whose Tag holds the row Id. PVGetDbItem and PVGetFormDbItem use that Tag to create the record
''' object and its editor. Printing is allowed or hidden by the same Skladniki security role.
''' </summary>
Public NotInheritable Class frmSkladniki

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old-style ContextMenu is cleared before the strip is assigned, so only the base
        ' form's strip is attached to the list.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The Id here is the one stored in the item's Tag when the list was filled.
        Return New CSkladnik(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmSkladnik()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.Skladniki)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' Each key read here must match a column name or alias in SqlCommandText, or the lookup
        ' fails for that row.
        lObjListVItem.Text = lObjRow.Item("Nazwa")
        lObjListVItem.SubItems.Add(lObjRow.Item("NazwaZestawu"))
        lObjListVItem.SubItems.Add(lObjRow.Item("NazwaJm"))
        lObjListVItem.SubItems.Add(lObjRow.Item("CenaNetto"))
        lObjListVItem.SubItems.Add(lObjRow.Item("NazwaStawkiVat"))
        lObjListVItem.SubItems.Add(lObjRow.Item("CenaBrutto"))
        ' The Tag links the visible item back to its database row for PVGetDbItem.
        lObjListVItem.Tag = New CTag(lObjRow.Item("Id"))
    End Sub

    Protected Overrides Sub PVBeforeFillListV()
        ' Because the joins are INNER, a record with no matching set, unit or VAT rate is left out
        ' of the list. Rows are ordered by the set's Sort first and then by the item's own Sort.
        Me.SqlCommandText = "SELECT tbSkladniki.Id, tbSkladniki.Nazwa, tbZestawySkladnikow.Nazwa AS NazwaZestawu, tbJm.Nazwa AS NazwaJm, " & _
                            "tbStawkiVat.Nazwa AS NazwaStawkiVat, tbSkladniki.CenaNetto, tbSkladniki.CenaBrutto FROM tbSkladniki " & _
                            "INNER JOIN tbZestawySkladnikow ON tbSkladniki.IdZestawuSkladnikow = tbZestawySkladnikow.Id " & _
                            "INNER JOIN tbJm ON tbSkladniki.IdJm = tbJm.Id " & _
                            "INNER JOIN tbStawkiVat ON tbSkladniki.IdStawkiVat = tbStawkiVat.Id " & _
                            "ORDER BY tbZestawySkladnikow.Sort, tbSkladniki.Sort"
    End Sub

    Private Sub frmSkladniki_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Print is visible only to users whose Skladniki role grants view access.
        Me.BtPrint.Visible = MdlMain.ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Skladniki, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjReport As CBaseReport = Nothing
        Select Case lStrButtonTag
            Case "PRINT"
                lObjReport = New CReportSkladnikiLista()
                lObjReport.SelectionFormula = ""
                Dim lObjFrm As New frmBaseReport
                lObjFrm.Show()
                lObjFrm.SetReport(lObjReport)
            Case Else
                ' Any button tag other than PRINT is handled by the base form.
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

End Class
