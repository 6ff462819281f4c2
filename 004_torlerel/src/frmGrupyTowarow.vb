Option Strict Off
Option Explicit On

Public NotInheritable Class frmGrupyTowarow
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' In WinForms a legacy ContextMenu takes precedence over ContextMenuStrip, so it is
        ' cleared first to make the base strip the menu that actually shows.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    ''' <summary>
    ''' The Id comes from the tag that PVFillListVItem attaches to each row, so a selected row maps
    ''' back to its tbGrupyTowarow record.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New CGrupaTowarow(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmGrupaTowarow
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' A new role object is created on each call, using the application's shared database
        ' connection.
        PVGetSecurityRole = New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.SprzedazMagazynGrupyTowarow)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' PVFillListVItem needs the Nazwa, Opis and Id columns from this query.
        Me.SqlCommandText = "SELECT * FROM tbGrupyTowarow ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("Nazwa"), String)
        ' Fills the Opis column. A NULL Opis throws, because DBNull cannot be cast to String.
        lObjListVItem.SubItems.Add(CType(lObjRow("Opis"), String))
        ' CInt expects a non-NULL numeric Id; the tag is what PVGetDbItem later reads.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        ' Every row gets the same first image, whatever its data.
        lObjListVItem.ImageIndex = 0
    End Sub
End Class
