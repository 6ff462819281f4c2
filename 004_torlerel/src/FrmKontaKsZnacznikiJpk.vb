''' <summary>
''' A read-only grid of accounts from tbKonta, showing their three JPK marker columns in
''' NrKontaValue order. "OPEN" gathers the selected analytic or dictionary accounts and fills a
''' marker dialog from their values. After OK it writes the chosen markers to each gathered account,
''' saving each in its own transaction, and then reloads the grid. "PRINT" opens a chart-of-accounts
''' marker report. PVKlawisze switches off the new, delete, filter and extension commands.
''' </summary>
Public Class FrmKontaKsZnacznikiJpk
    Inherits frmBaseDataGrid

    Sub New()

        Call MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access to this form is controlled by the chart-of-accounts role.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.PlanKont)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' Id must be in the result because PVGetDbItem and FindRowInDataView look rows up by
            ' it.
            Return New CSqlCommand( _
                    "SELECT Id, IdSlownika, NrKonta, Nazwa, JPK_KR_PD_S_12_1, JPK_KR_PD_S_12_2, JPK_KR_PD_S_12_3 ", _
                    "FROM tbKonta ", _
                    "ORDER BY NrKontaValue")
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Numer konta", 150, _
                                                HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa konta", 300, _
                                                HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("JPK_KR_PD_S_12_1", "Znacznik S_12_1", 150, _
                                               HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("JPK_KR_PD_S_12_2", "Znacznik S_12_2", 150, _
                                               HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("JPK_KR_PD_S_12_3", "Znacznik S_12_3", 150, _
                                               HorizontalAlignment.Left, "", True))

        DtGrid.FullRowSelect = True
        ' Cells cannot be edited here, so markers change only through the "OPEN" dialog.
        DtGrid.IsEditable = False

    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        Dim lObjFiltr As CFiltrKontaKsZnacznikiJpk
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        lObjFiltr = Filtr
        ' Print is enabled only while the grid has a current row.
        PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINT", (DtGrid.CurrentRowIndex >= 0))
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrKontaKsZnacznikiJpk
        lObjFiltr = Filtr
        MyBase.PVKlawisze()
        If Not IsNothing(lObjFiltr) Then
            Me.IsEditable = False
        Else
            Me.IsEditable = False
            Me.DtGrid.IsEditable = False
        End If
        ' These settings come after the base PVKlawisze call so that the base call cannot turn the
        ' buttons and menu items back on.
        Me.BaseToolStripBtNew.Enabled = False
        Me.BaseToolStripBtDelete.Enabled = False
        Me.BaseToolStripBtFiltr.Enabled = False
        Me.BaseToolStripBtExt.Enabled = False
        Me.BaseToolStripMnuItemNew.Enabled = False
        Me.BaseToolStripMnuItemDelete.Enabled = False
        Me.BaseToolStripMnuItemFiltr.Enabled = False
        Me.BaseToolStripMnuItemExt.Enabled = False
    End Sub

    Private Sub FrmKontaKsZnacznikiJpk_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrKontaKsZnacznikiJpk
        lObjFiltr = Filtr
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjCKonto As CKonto
                lObjCKonto = e.Item
                ' After an account is added or updated, focus moves to the row whose Id matches
                ' that account.
                SetFocusRow(FindRowInDataView("Id", lObjCKonto.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmKonto
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return Nothing
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lItem As CKonto
        lItem = New CKonto
        ' The account is read from the database by the Id kept in the row's tag.
        lItem.Fill(lObjTag.Id)
        Return lItem
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lRet As New CRet

        Select Case lStrButtonTag
            Case "OPEN"
                Dim lListRows As ArrayList
                ' The list holds the grid row indices of the selection, and each index is resolved
                ' to an account below.
                lListRows = DtGrid.PVGetSelectedRows()
                If lListRows.Count > 0 Then

                    Dim lObjItem As CKonto
                    Dim lObjListOfKonto As List(Of CKonto)
                    lObjListOfKonto = New List(Of CKonto)

                    Dim lObjCZnacznikiJpkKonta As New CZnacznikiJpkKonta
                    For Each lRow As Integer In lListRows
                        lObjItem = Nothing
                        lObjItem = GetDbItemAtRow(lRow)
                        ' Only saved accounts (Id > 0) that are analytic or dictionary accounts
                        ' are gathered. Any other selected rows are passed over without notice.
                        If lObjItem.Id > 0 AndAlso (lObjItem.Analityczne Or lObjItem.Slownikowe) Then
                            lObjListOfKonto.Add(lObjItem)
                            ' The marker fields start as Nothing, which VB's = treats as equal to
                            ' "". Each marker therefore takes the first non-empty value found. For
                            ' example, if account A has "" and account B has "X", the dialog opens
                            ' with "X".
                            If lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_1 = "" Then
                                lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_1 = lObjItem.JPK_KR_PD_S_12_1
                            End If
                            If lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_2 = "" Then
                                lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_2 = lObjItem.JPK_KR_PD_S_12_2
                            End If
                            If lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_3 = "" Then
                                lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_3 = lObjItem.JPK_KR_PD_S_12_3
                            End If
                        End If
                    Next

                    If lObjListOfKonto.Count > 0 Then
                        Dim lfrmZnacznikiJpkKonta As FrmZnacznikiJpkKonta
                        lfrmZnacznikiJpkKonta = New FrmZnacznikiJpkKonta
                        ' The dialog is given this same object, and the OK branch reads the chosen
                        ' markers back from it.
                        lfrmZnacznikiJpkKonta.PVSetItem(lObjCZnacznikiJpkKonta)
                        If lfrmZnacznikiJpkKonta.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Cursor = Cursors.WaitCursor
                            ' Every gathered account receives all three markers, which overwrites
                            ' any values that differed between the accounts.
                            For Each lObjItem In lObjListOfKonto
                                lObjItem.JPK_KR_PD_S_12_1 = lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_1
                                lObjItem.JPK_KR_PD_S_12_2 = lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_2
                                lObjItem.JPK_KR_PD_S_12_3 = lObjCZnacznikiJpkKonta.JPK_KR_PD_S_12_3
                                ' Each account is saved in its own transaction. A failed save
                                ' rolls back only that account, and the loop continues with the
                                ' next one.
                                Call lObjItem.BeginTrans()
                                lRet = lObjItem.Save()
                                If lRet.BResult Then
                                    Call lObjItem.CommitTrans()
                                Else
                                    Call lObjItem.RollbackTrans()
                                End If
                            Next
                            FillDataGrid()
                            ' The grid is reloaded first and then focus returns to the first
                            ' edited account, found by its Id.
                            SetFocusRow(FindRowInDataView("Id", lObjListOfKonto(0).Id))
                            Cursor = Cursors.Default
                        End If
                        ' The dialog is closed and disposed whether or not the user pressed OK.
                        lfrmZnacznikiJpkKonta.Close()
                        lfrmZnacznikiJpkKonta.Dispose()
                    Else
                        ' This message appears when rows were selected but none of them qualified.
                        MsgBox("Nie zaznaczono kont analitycznych.", vbExclamation, "Zmiana znaczników")
                    End If

                End If
            Case "PRINT"
                Dim lObjBaseReport As CBaseReportPlanKont = Nothing
                Dim lObjFiltr As New CFiltrPlanKont
                ' The report ignores the grid selection. It turns off the account-dictionary
                ' filter and covers all analytic accounts.
                lObjFiltr.FiltrKontoSl.Is = False
                lObjFiltr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
                lObjBaseReport = New CReportPlanKontZnacz(lObjFiltr)
                lObjBaseReport.SelectionFormula = ""
                Dim lFrmBaseReport As New frmBaseReport
                lFrmBaseReport.Show()
                ' The report form is shown first and receives its report only afterwards.
                lFrmBaseReport.SetReport(lObjBaseReport)
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub
End Class
