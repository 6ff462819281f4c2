' Lists the rows of tbKluczePodzialoweKosztow through the base list form, which drives loading and
' editing; the overrides supply the query, the item built from a row tag, the edit form and the
' required security role.
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports torlerel.MdlMain

Public Class frmKluczePodzialoweKosztow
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
        ' Drops the old-style context menu so the base form's ContextMenuStrip is the only one
        ' attached to the list.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub


    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CKluczPodzialowyKosztow(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmKluczPodzialowyKosztow()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access is checked against the DokumentyKsiegowe role.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKsiegowe)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' Sorted by name so the list order is stable between refreshes.
        SqlCommandText = "SELECT * FROM tbKluczePodzialoweKosztow ORDER BY Nazwa"
    End Sub

End Class
