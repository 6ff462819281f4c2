''' <summary>
''' Shows a list of records whose rows come from data rows with Nazwa, Rodzaj, Opis and Id columns,
''' and plugs record-specific pieces into the base list form's hooks. Those hooks supply the record
''' object built from a row's Id, the edit form, and the security role. The base form calls
''' PVFillListVItem for each row, and later the base form uses the stored tag to open the matching
''' record.
''' </summary>
Public NotInheritable Class frmRejestryVat

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub PVOnFormLoad()
        Call MyBase.PVOnFormLoad()
        ' Clearing the old-style ContextMenu leaves the base form's ContextMenuStrip as the only
        ' menu shown on right-click.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CRejestrVat(lObjTag.Id)
    End Function
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRejestrVat
    End Function
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.RejestryVat)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("Nazwa"), String)

        ' Only the two enum values get their own label, and any other Rodzaj value is shown as
        ' "Inne".
        If lObjRow("Rodzaj") = CRejestrVat.eRodzajVat.Sprzedaz Then
            lObjListVItem.SubItems.Add("Sprzedaż")
        ElseIf lObjRow("Rodzaj") = CRejestrVat.eRodzajVat.Zakup Then
            lObjListVItem.SubItems.Add("Zakup")
        Else
            lObjListVItem.SubItems.Add("Inne")
        End If
        Call lObjListVItem.SubItems.Add(lObjRow("Opis"))
        ' The tag keeps only the row's Id, which PVGetDbItem reads back through lObjTag.Id to
        ' build the record.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub
End Class
