' Shows contracts from the V_UMOWY view in a grid form for the contracts secretariat role, filling
' in the hooks of its base grid form: the role, query, columns, toolbar, filter form and edit form
' all come from the overrides below. A print button builds a contract list report from the current
' filter. Deletion first asks the selected contract whether it may be deleted before passing
' control to the base class. Grid events keep the caption's row count current and refocus the row
' of a contract that was just added or updated.
Imports CrystalDecisions.Shared

Partial Public NotInheritable Class frmUmowy

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access is tied to the SekretariatUmowy role value, which is checked against the
        ' application database.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SekretariatUmowy)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' Rows are ordered by Data, then IdRejestruUmow, then Nr. Because the grid turns
            ' sorting off below, this query order is the order users see.
            Return New CSqlCommand( _
                    "SELECT * ", _
                    "FROM  V_UMOWY", _
                    "ORDER BY Data, IdRejestruUmow, Nr")
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrUmowy

        lObjFiltr = Filtr
        ' Each column takes a field name, a header, a width, an alignment, a format and a flag.
        ' The yyyy-MM-dd format shows dates as a four-digit year, a month and a day joined by
        ' hyphens.
        lObjColumns.Add(New CFormDataGridColumn("Data", "Data", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataUmowy", "Data umowy.", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrUmowy", "Nr umowy", 120, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKontrahenta", "Nazwa kontrahenta", 200, HorizontalAlignment.Left, "", True))

        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Opis", 150, HorizontalAlignment.Left, "", True))
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' The PRINT tag given here is the value PVButtonClick matches. Changing one without the
        ' other stops printing from working.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrUmowy

        lObjFiltr = Filtr
        ' The filter-based setting is applied after the base keys, so it is the last word on
        ' editability in this method.
        MyBase.PVKlawisze()
        If Not IsNothing(lObjFiltr) Then
            IsEditable = True
        Else
            ' With no filter, both the form and its grid are made read-only.
            IsEditable = False
            DtGrid.IsEditable = False
        End If
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrUmowy
    End Function

    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)
        Dim lObjReportLst As CBaseReportUmowy = Nothing
        Dim lObjFiltr As CFiltrUmowy = Filtr
        Dim lObjTowar As CUmowa
        Dim lRet As CRet
        Dim lFrmReport As frmBaseReport

        Select Case lStrButtonTag
            Case "PRINT"
                lObjFiltr = Filtr
                lObjReportLst = New CReportUmowyLst(Filtr, Nothing)
                lObjReportLst.SelectionFormula = ""
                lFrmReport = New frmBaseReport
                ' The report window is shown before the report is assigned to it.
                lFrmReport.Show()
                lFrmReport.SetReport(lObjReportLst)
            Case "DELETE"
                ' Only the row under the cursor is considered. If no contract is found there, the
                ' button does nothing.
                lObjTowar = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If Not IsNothing(lObjTowar) Then
                    lRet = lObjTowar.IsAllow(CBaseDbObject.SecAction.Delete)
                    ' Deletion goes to the base class only when the contract's IsAllow check
                    ' succeeds. Otherwise the refusal is shown in a message titled "Usuwanie
                    ' umowy".
                    If lRet.BResult Then
                        MyBase.PVButtonClick(lStrButtonTag)
                    Else
                        lRet.MessageBox("Usuwanie umowy", MsgBoxStyle.Information)
                    End If
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub frmUmowy_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrUmowy
        Dim lObjDbItem As CUmowa
        Dim lRowIdx As Integer

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' The caption carries the view's row count, so 12 rows give "Umowy (12)".
                Text = "Umowy (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                lObjDbItem = e.Item
                ' The grid row is located by the saved contract's Id, so focus lands on the record
                ' just added or edited.
                lRowIdx = FindRowInDataView("Id", lObjDbItem.Id)
                SetFocusRow(lRowIdx)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmUmowa()
    End Function

    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim lItmUmowa As New CUmowa
        Dim lFiltr As CFiltrUmowy

        lFiltr = Filtr

        ' A positive Id loads the existing contract. Zero or less starts a new one, placed in the
        ' filter's contract register when the filter holds one.
        If (lObjTag.Id > 0) Then
            lItmUmowa.Fill(lObjTag.Id)
        Else
            If lFiltr.RejestrUmow.Is Then
                lItmUmowa.RejestrUmow = New CRejestrUmow(lFiltr.RejestrUmow.Item.Id)
            End If
        End If

        Return lItmUmowa
    End Function
End Class
