' Lists the records of tbKontaPozaksiegowe through the base list form, which runs the query and
' handles opening and editing. This class supplies the query, fills each list item with the
' account number and name, and rebuilds the selected account from the Id stored in the item's tag.
' Access is checked against the PlanKontPoza role.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports torlerel.MdlMain

Friend Class frmKontaPozaksiegowe
    Inherits frmBaseListV

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Replaces the old-style context menu with the base form's ContextMenuStrip.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The tag's Id is the one PVFillListVItem stored from the row's Id column.
        Return New CKontoPozaksiegowe(lObjTag.Id, 0)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmKontoPozaksiegowe()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.PlanKontPoza)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' The first column shows NrKonta and the sub-item shows Nazwa, so the list view needs two
        ' columns in that order.
        lObjListVItem.Text = lObjRow.Item("NrKonta")
        lObjListVItem.SubItems.Add(lObjRow.Item("Nazwa"))
        ' The tag keeps the row Id so the selected item can be reloaded later without rereading
        ' the row.
        lObjListVItem.Tag = New CTag(CInt(lObjRow.Item("Id")))
    End Sub

    Protected Overrides Function SqlCommand() As CSqlCommand
        ' Accounts are listed in account-number order.
        Return New CSqlCommand("SELECT * ", "FROM tbKontaPozaksiegowe", "ORDER BY NrKonta")
    End Function

End Class
