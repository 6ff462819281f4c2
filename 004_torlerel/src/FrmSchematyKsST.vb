''' <summary>
''' Lists the tbSchematyKsST rows in the base list view, sorted by Sort and then Nazwa, with each
''' item showing Nazwa and Opis. Each item is tagged with its row Id. PVGetDbItem reads that Id to
''' fill a CSchematKsST, FrmSchematKsSTAuto is the edit form, and the STDefiniowanie role governs
''' access.
''' </summary>
Public NotInheritable Class FrmSchematyKsST
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old-style ContextMenu is cleared so that the base ContextMenuStrip is the menu
        ' shown.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip

    End Sub


    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        Dim lObjSche As New CSchematKsST(ObjApp.Db)
        lObjSche.Fill(lObjTag.Id)
        Return lObjSche

    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return New FrmSchematKsSTAuto()

    End Function


    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()

        Me.SqlCommandText = "SELECT * FROM tbSchematyKsST ORDER BY Sort, Nazwa"

    End Sub
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)

        ' CStr throws on DBNull, so a row with a null Nazwa or Opis stops the fill.
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
        lObjListVItem.ImageIndex = 0

    End Sub
End Class
