' Lists goods records for frmBaseListV, which calls these overrides as hooks. The base class uses
' them to get the query, turn each row into a list item, and create the record object and edit
' form for a selected item. It also uses them to get the access role for the goods warehouse. The
' item's Tag carries the record Id from the row-filling step to PVGetDbItem.
Option Strict Off
Option Explicit On

Public NotInheritable Class frmTowaryList
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' ContextMenu is cleared before the strip is assigned, so the base form's ContextMenuStrip
        ' is the menu that appears.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The Id comes from the CTag attached to each item in PVFillListVItem.
        PVGetDbItem = New CTowar(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmTowar
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.SprzedazMagazynTowary)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' The INNER JOINs leave out any product whose group, unit or VAT rate row is missing. Rows
        ' are ordered by group sort, then product sort, then name. The aliases NazwaGrupyTowarow,
        ' NazwaJm and NazwaStawkiVat must match the column names read in PVFillListVItem.
        Me.SqlCommandText = "SELECT " &
                                        "tbTowary.Id, " &
                                        "tbTowary.Nazwa, " &
                                        "tbGrupyTowarow.Nazwa AS NazwaGrupyTowarow, " &
                                        "tbTowary.CenaNetto, " &
                                        "tbTowary.CenaBrutto, " &
                                        "tbJm.Nazwa AS NazwaJm, " &
                                        "tbStawkiVat.Nazwa AS NazwaStawkiVat " &
                                "FROM  " &
                                        "tbTowary " &
                                            "INNER JOIN tbGrupyTowarow ON tbTowary.IdGrupyTowarow = tbGrupyTowarow.Id " &
                                            "INNER JOIN tbJm ON tbTowary.IdJm = tbJm.Id " &
                                            "INNER JOIN tbStawkiVat ON tbTowary.IdStawkiVat = tbStawkiVat.Id " &
                                "ORDER BY " &
                                        "tbGrupyTowarow.Sort, tbTowary.Sort, tbTowary.Nazwa"
    End Sub

    ''' <summary>
    ''' The name goes in Text, and subitems follow in a fixed order: group, net price, gross price,
    ''' unit, VAT rate. That order must match the list view's columns.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("Nazwa"), String)
        lObjListVItem.SubItems.Add(CType(lObjRow("NazwaGrupyTowarow"), String))
        ' The spaces in the pattern group the digits in threes. For example, 1234567.5 shows as "1
        ' 234 567" followed by two decimals.
        lObjListVItem.SubItems.Add(Format(lObjRow("CenaNetto"), "### ### ##0.00"))
        lObjListVItem.SubItems.Add(Format(lObjRow("CenaBrutto"), "### ### ##0.00"))
        lObjListVItem.SubItems.Add(CType(lObjRow("NazwaJm"), String))
        lObjListVItem.SubItems.Add(CType(lObjRow("NazwaStawkiVat"), String))
        ' The Tag is the only link from a list row back to its database record.
        lObjListVItem.Tag = New CTag(CType(lObjRow("Id"), Integer))
        lObjListVItem.ImageIndex = 0
    End Sub

End Class
