' Shows fixed-asset groups in a list view, sorted by Sort and then Nazwa, and opens the group
' editor for the selected item. Each item's tag holds its row Id, which PVGetDbItem uses to load
' the full group.
Imports System
Imports System.Windows.Forms
Public NotInheritable Class FrmGrupyST
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()
        'To jest wymagane dla projektanta formularzy systemu Windows
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old ContextMenu is cleared so that the base form's ContextMenuStrip is the only
        ' context menu on the list.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDBItem As New CGrupaST(ObjApp.Db)
        lObjDBItem.Fill(lObjTag.Id)
        Return lObjDBItem
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmGrupaST
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbGrupyST ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        With lObjListVItem
            .Text = lObjRow("Nazwa")
            .SubItems.Add(CStr(lObjRow("Opis")))
            ' The Id stored here is the one PVGetDbItem reads back to load the group.
            .Tag = New CTag(lObjRow("Id"))
            .ImageIndex = 0
        End With
    End Sub

End Class
