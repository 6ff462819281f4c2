''' <summary>
''' Shows readings as a pick list that cannot create, open or delete items, with the newest reading
''' first. The flags set on load, the key states set after the base logic, and the swapped context
''' menu together keep the list read-only.
''' </summary>
Public NotInheritable Class frmOdczytyWybor

	Private Sub frmOdczytyWybor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		PVAllowNew = False
		PVAllowOpen = False
		PVAllowDelete = False
	End Sub

	Protected Overrides Sub PVOnFormLoad()
		MyBase.PVOnFormLoad()
		' The old-style menu is removed so that only the base strip menu, with its disabled
		' entries, appears.
		ListV.ContextMenu = Nothing
		ListV.ContextMenuStrip = BaseCtxMnuStrip
	End Sub

	Protected Overrides Function SqlCommand() As CSqlCommand
		Dim lSqlCmd As New CSqlCommand

		lSqlCmd.Command = "SELECT * "
		lSqlCmd.From = "FROM tbOdczyty"
		' The order is descending by date, unlike the main readings list, so recent readings come
		' first.
		lSqlCmd.OrderBy = "ORDER BY DataOdczytu DESC, Nazwa"
		Return lSqlCmd
	End Function

	Protected Overrides Sub PVKlawisze()
		' The base logic runs first so that the disabling below is not undone by it.
		MyBase.PVKlawisze()
		CtxMnuStripNew.Enabled = False
		CtxMnuStripOpen.Enabled = False
		CtxMnuStripDelete.Enabled = False
		BtNew.Enabled = False
		BtOpen.Enabled = False
		BtDelete.Enabled = False
		BtFiltr.Enabled = False
		BtPrint.Enabled = False
	End Sub

	Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
		Return New COdczyt(lObjTag.Id)
	End Function

	Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
		Return New frmOdczyt
	End Function

	Protected Overrides Function PVGetSecurityRole() As CSecurityRole
		Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Rozliczenia)
	End Function

End Class
