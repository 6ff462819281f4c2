''' <summary>
''' Lists the rows of tbRodzajeDokumentowSprzedazy through frmBaseListV in the same pattern as the
''' warehouse variant, differing only in table, object type, editor form and security role. Each
''' item's CTag carries the row Id, and PVGetDbItem turns that Id into a CRodzajDokumentuSprzedazy.
''' PVGetFormDbItem returns a new frmRodzajDokumentuSprzedazy form.
''' </summary>
Public NotInheritable Class frmRodzajeDokumentowSprzedazy

    Inherits frmBaseListV

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    '****************************************************************************************************************

    Protected Overrides Sub PVOnFormLoad()

        MyBase.PVOnFormLoad()
        ' ContextMenu takes precedence over ContextMenuStrip in WinForms, so it is set to Nothing
        ' before the base strip is attached.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip

    End Sub

    '****************************************************************************************************************

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        Dim lObjRodzaj As CRodzajDokumentuSprzedazy
        ' The Id comes from the CTag that PVFillListVItem set from the row's Id column.
        lObjRodzaj = New CRodzajDokumentuSprzedazy(lObjTag.Id)
        PVGetDbItem = lObjRodzaj

    End Function

    '****************************************************************************************************************

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        PVGetFormDbItem = New frmRodzajDokumentuSprzedazy

    End Function

    '****************************************************************************************************************

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        ' The enum value picks which role is tied to this list; a different value would change who
        ' the list applies to.
        PVGetSecurityRole = _
            New CSecurityRole(ObjApp.Db, _
                                CSecurityRoles.eRoleValue.SprzedazMagazynRodzajeDokumentowSprzedazy)

    End Function

    '****************************************************************************************************************

    Protected Overrides Sub PVBeforeFillListV()

        ' Sorting by Sort then Nazwa keeps the list order stable when Sort values repeat.
        SqlCommandText = _
            "SELECT * FROM tbRodzajeDokumentowSprzedazy" & _
                " ORDER BY Sort, Nazwa"


    End Sub

    '****************************************************************************************************************

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, _
                                            ByVal lObjRow As System.Data.DataRow)

        lObjListVItem.Text = CStr(lObjRow("Symbol"))
        lObjListVItem.SubItems.Add(CStr(lObjRow("Nazwa")))
        ' CInt on the Id column fails on DBNull, so every row needs an Id for the item to be
        ' built.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0

    End Sub

    '****************************************************************************************************************

End Class
