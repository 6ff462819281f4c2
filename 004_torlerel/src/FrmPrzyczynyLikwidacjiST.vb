' Lists the rows of tbPrzyczynyLikwidacjiST through hooks that frmBaseListV overrides. Each list
' item keeps its row Id in a CTag, which PVGetDbItem uses to load that record; editing uses
' FrmPrzyczynaLikwidacjiST under the STDefiniowanie role.
Imports System.Windows.Forms

Public NotInheritable Class FrmPrzyczynyLikwidacjiST
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' Drops the classic ContextMenu so only BaseCtxMnuStrip opens on right-click, after the
        ' base load has run.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjPLikwidacjiST As CPrzyczynaLikwidacjiST = New CPrzyczynaLikwidacjiST(ObjApp.Db)

        ' The Id comes from the tag set in PVFillListVItem.
        lObjPLikwidacjiST.Fill(lObjTag.Id)

        Return lObjPLikwidacjiST
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmPrzyczynaLikwidacjiST
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.STDefiniowanie)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' Rows sort by Sort first, and rows with equal Sort fall back to Nazwa alphabetically.
        SqlCommandText = "SELECT * FROM tbPrzyczynyLikwidacjiST ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow.Item("Nazwa"))
        lObjListVItem.SubItems.Add(CStr(lObjRow.Item("Opis")))

        ' This tag links the visible item back to its database row.
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub
End Class
