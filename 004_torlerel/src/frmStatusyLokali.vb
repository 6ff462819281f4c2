''' <summary>
''' Lists the rows of tbStatusyLokali by Id, tagging each entry with its Id. PVGetDbItem rebuilds a
''' CStatusLokalu from that tag, and PVGetFormDbItem supplies frmStatusLokalu to edit it.
''' </summary>
Public NotInheritable Class frmStatusyLokali

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' A set ContextMenu would take precedence over ContextMenuStrip, so it is cleared first.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CStatusLokalu(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmStatusLokalu
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.DzialCzlonkowski)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbStatusyLokali ORDER BY Id"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CStr(lObjRow("Nazwa"))
        ' PVGetDbItem reads this Id back to load the record.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
        lObjListVItem.ImageIndex = 0
    End Sub


End Class
