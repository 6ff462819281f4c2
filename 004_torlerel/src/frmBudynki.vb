''' <summary>
''' Lists buildings with their property and estate names, and links the list to the building record,
''' its edit form and the buildings security role. Before the list is filled, the query is set and
''' the print button is shown only to users allowed to view buildings. Each row's Id is stored in
''' the item tag, and PVGetDbItem builds the record from it. For a new record, PVGetDbItem also
''' presets its sort position, post office and register number.
''' </summary>
Public NotInheritable Class frmBudynki
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Sub PVBeforeFillListV()
        ' Inner joins leave out any building that has no matching estate or property row, and rows
        ' are grouped by estate order first and then by building order.
        SqlCommandText = "SELECT tbBudynki.Id, tbBudynki.Nazwa, tbNieruchomosci.Nazwa AS NazwaNieruchomosci, tbOsiedla.Nazwa AS NazwaOsiedla " _
            & "FROM tbBudynki INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id INNER JOIN tbNieruchomosci ON tbBudynki.IdNieruchomosci = tbNieruchomosci.Id ORDER BY tbOsiedla.Sort, tbBudynki.Sort"

		BtPrint.Visible = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Budynki, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjBudynek As CBudynek

        lObjBudynek = New CBudynek(lObjTag.Id)

        ' Id 0 means a new building, so the collection is refilled to count current buildings. For
        ' example, with 12 buildings, Sort becomes 13 and NrEw becomes "204-13".
        If lObjBudynek.Id = 0 Then
            'Wyliczamy Sort
            ObjApp.BudynkiAll.FillCollection(True)
            lObjBudynek.Sort = (ObjApp.BudynkiAll.Count) + 1
            lObjBudynek.Poczta = ObjApp.Ewidencja.Poczta
            lObjBudynek.NrEw = "204-" & Format$(lObjBudynek.Sort, "0")
        End If

        Return lObjBudynek
    End Function

    Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
        Return New frmBudynek
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Budynki)
    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = CType(lObjRow("Nazwa"), String)
        lObjListVItem.SubItems.Add(lObjRow("NazwaNieruchomosci"))
		lObjListVItem.SubItems.Add(lObjRow("NazwaOsiedla"))
		' The tag carries only the row Id, which PVGetDbItem later turns into a full CBudynek.
		lObjListVItem.Tag = New CTag(CType(lObjRow("Id"), Integer))
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjReport As CBaseReport = Nothing

        Select Case lStrButtonTag
            ' The buildings list report is opened with an empty selection formula, so it is not
            ' filtered, while other button tags fall through to the base list behaviour.
            Case "PRINT"
                lObjReport = New CReportBudynkiLista
                lObjReport.SelectionFormula = ""

                Dim l0Ffrm As New frmBaseReport

                l0Ffrm.Show()
                l0Ffrm.SetReport(lObjReport)
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub
End Class
