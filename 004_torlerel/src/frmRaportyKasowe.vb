' Lists cash reports together with their cash desk and accounting period, and runs their lifecycle
' from the toolbar: create, close with a chosen date, reopen, print, and post their documents to
' the books. The base grid form asks the PV overrides for its query, columns, menus and item
' forms, and sends toolbar tags to PVButtonClick, which handles its own tags and passes the rest
' to the base. Closing and the all-registers print take two steps: PVButtonClick opens a child
' form held in a WithEvents field, and that form's OK event finishes the work. mObjRKZamykany
' carries the report chosen for closing from the button to the date form's event, and both fields
' are cleared when that form closes.
Imports torlerel.CFormEvent
Imports System.Windows.Forms

Public NotInheritable Class frmRaportyKasowe
    Inherits frmBaseDataGrid
    ''' <summary>
    ''' Date entry form used for closing a report. While it is not Nothing, another ZAMKNIJRAPORT
    ''' click opens nothing, so only one closing dialog can be open at a time.
    ''' </summary>
    Private WithEvents fDataZamkniecia As frmData
    ''' <summary>
    ''' Report selected when the closing dialog was opened. It is set together with fDataZamkniecia
    ''' and cleared with it on FORM_EVENT_CLOSE.
    ''' </summary>
    Private mObjRKZamykany As CRaportKasowy
    ''' <summary>
    ''' Dialog that asks for the date range of the all-registers print. It is cleared on OK or on
    ''' close.
    ''' </summary>
    Private WithEvents fPrintDokKasAllEw As frmPrintDokKasAllEw

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Virtual functions overrides"
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' The NEW and ZAMKNIJRAPORT buttons check AllowAdd or AllowUpdate on the user's rights for
        ' this DokumentyKasowe role.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKasowe)
    End Function

    Protected Overloads Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' The select list, FROM clause and ORDER BY are passed separately. A stored Status of
            ' 1 shows as 'Z'; any other value, including NULL, shows as 'O'. The inner joins drop
            ' reports that have no matching cash desk or period row. Rows are grouped by cash
            ' desk, then ordered by sequence number and start date.
            Return New CSqlCommand( _
                " SELECT tbRaportyKasowe.Id," _
                & " tbKasy.Symbol AS SymbolKasy," _
                & " tbRaportyKasowe.IdOkresu," _
                & " tbOkresy.RokMiesiac," _
                & " tbOkresy.Nazwa AS NazwaOkresu," _
                & " tbRaportyKasowe.DataOd," _
                & " tbRaportyKasowe.DataDo," _
                & " tbRaportyKasowe.NrDokumentu," _
                & " tbRaportyKasowe.WrP," _
                & " tbRaportyKasowe.WrK," _
                & " CASE tbRaportyKasowe.Status WHEN 1 THEN 'Z' ELSE 'O' END AS Status" _
                , _
                "FROM tbRaportyKasowe INNER JOIN tbKasy ON tbRaportyKasowe.IdKasy = tbKasy.Id" _
                & " INNER JOIN tbOkresy ON tbRaportyKasowe.IdOkresu = tbOkresy.Id" _
                , _
                "ORDER BY tbRaportyKasowe.IdKasy, tbRaportyKasowe.NrKolejny, tbRaportyKasowe.DataOd" _
                )
        End Get
    End Property
    ''' <summary>
    ''' Column names must match the aliases in PVSqlCommand (SymbolKasy, NazwaOkresu), so renaming
    ''' an alias there requires the same change here. Id, IdOkresu and RokMiesiac are selected but
    ''' get no column.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        ' Dodanie nowych kolumn do formatki 
        ' (formatka może nie dodawać wszystkich kolumn)
        lObjColumns.Add(New CFormDataGridColumn("SymbolKasy", "Kasa", 50, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 60, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr raportu", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Status", "Status", 50, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataOd", "Od dnia", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDo", "Do dnia", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        ' The format always shows two decimals, and the 0 keeps at least one integer digit, so 5
        ' displays as 5.00.
        lObjColumns.Add(New CFormDataGridColumn("WrP", "Wartość pocz.", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("WrK", "Wartość końc.", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        ' Konfiguracja formatki
        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = False
    End Sub

    Protected Overloads Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' The tag string is what PVButtonClick receives, so each tag added here must match a Case
        ' there.
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Raport kasowy", "PRINTRAPORT", "PRINTRAPORT", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Operacje kasowe ze wszystkich ewidencji", "PRINTDOKALLEW", "PRINTDOKALLEW", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Zamknij raport kasowy", "ZAMKNIJRAPORT", "ZAMKNIJRAPORT", CApp.GetResIcon("Minus"))
        ' A "-" caption with empty tags adds a separator.
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Otwórz zamknięty raport", "REOPEN", "REOPEN", CApp.GetResIcon("Undo"))
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "-", "", "", Nothing)
        Me.PVAddToolStripDropDownItem(Me.BaseToolStripExt, "Księguj", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))
    End Sub
    Protected Overloads Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        ' Items that act on the selected report are enabled only while a row is current (index >=
        ' 0). PRINTDOKALLEW does not depend on a row and is not touched here.
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripPrint, "PRINTRAPORT", (DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "ZAMKNIJRAPORT", (DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "REOPEN", (DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(Me.BaseToolStripExt, "KSIEGUJ", (DtGrid.CurrentRowIndex >= 0))
    End Sub
    Protected Overrides Sub PVKlawisze()
        ' The filter is read before the base call. The form becomes editable only when a filter
        ' exists, because NEW takes the cash desk and period from it.
        Dim lObjFiltr As CFiltrRaportyKasowe = DirectCast(Me.Filtr, CFiltrRaportyKasowe)
        MyBase.PVKlawisze()
        If (Not IsNothing(lObjFiltr)) Then
            Me.IsEditable = True
        Else
            Me.IsEditable = False
            ' The grid itself stays read-only in both branches, as set when the columns are
            ' filled.
            DtGrid.IsEditable = False
        End If
    End Sub

#End Region

#Region "Form Item event handlers"
    ''' <summary>
    ''' Only the add and update events do work here: after a report is saved, the row with its Id is
    ''' focused so the saved report stays in view after the grid reloads.
    ''' </summary>
    Private Sub frmRaportyKasowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        ' Obsługa zdarzeń formatki
        Dim lObjFiltr As CFiltrRaportyKasowe
        Dim lObjRK As CRaportKasowy
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = CType(e.Item, CFiltrRaportyKasowe)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd
                lObjRK = CType(e.Item, CRaportKasowy)
                SetFocusRow(FindRowInDataView("Id", lObjRK.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        ' The same edit form serves new and existing reports; the DbItem argument is not used.
        Return New frmRaportKasowy()
    End Function
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrRaportyKasowe()
    End Function
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' Wypełnij obiekt na podstawie pozycji Id 
        Dim lObj As New CRaportKasowy
        ' NEW passes a tag with Id 0 and then fills the object through PrepareNewRaport.
        lObj.Fill(lObjTag.Id)
        Return lObj

    End Function
    ''' <summary>
    ''' Dispatches toolbar and menu tags. Tags not listed here go to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        ' wciśnięto przycisk w pasku narzędziowym 
        Dim lObjFiltr As CFiltrRaportyKasowe
        Dim lObjRK As CRaportKasowy
        Dim lObjPrint As CBaseReport
        Dim lObj As CDokumentKasowy
        Dim lRet As New CRet
        Dim lStrMsg As String = ""
        Dim lObjDataZamkniecia As CDateTime
        Dim lRow As Integer

        lObjFiltr = CType(Me.Filtr, CFiltrRaportyKasowe)

        Select Case lStrButtonTag
            Case "NEW" ' Nowy obiekt
                If (PVGetUserSecurityRole().AllowAdd = CApp.YesNo.Yes) Then
                    lObjRK = CType(Me.PVGetDbItem(New CTag(0)), CRaportKasowy)
                    ' The new report is prepared from the filter's cash desk and period. If that
                    ' fails, the CRet message is shown and no form opens.
                    lRet = lObjRK.PrepareNewRaport(lObjFiltr.Kasa.Kasa, lObjFiltr.OkresKsiegowy.Okres)
                    If (lRet.BResult) Then
                        ' The wait cursor covers only the creation of the edit form, which is
                        ' shown non-modally.
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        If (Not (IsNothing(lObjRK))) Then
                            Me.FrmDbItem = PVGetFormDbItem()
                            Me.FrmDbItem.Item = lObjRK
                            Me.FrmDbItem.Show()
                            Me.FrmDbItem.PVSetFocus("DEFAULT")
                        End If
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    Else
                        Call lRet.MessageBox("Nowy raport kasowy", MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case "ZAMKNIJRAPORT"
                If (PVGetUserSecurityRole().AllowUpdate = CApp.YesNo.Yes) Then
                    lObjRK = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CRaportKasowy)
                    ' Only open reports can be closed. The actual change happens later, in
                    ' fDataZamkniecia_PVFormEvent, after the user confirms a date.
                    If (lObjRK.Status = CRaportKasowy.eStatus.Otwarty) Then
                        If (IsNothing(fDataZamkniecia)) Then
                            ' The date value is built from the report's DataDo and
                            ' GetLastDataKpw().
                            lObjDataZamkniecia = New CDateTime(lObjRK.DataDo, lObjRK.GetLastDataKpw(), lObjRK.DataDo)
                            fDataZamkniecia = New frmData()
                            mObjRKZamykany = lObjRK
                            fDataZamkniecia.Item = lObjDataZamkniecia
                            fDataZamkniecia.LblData.Text = "Podaj datę zamknięcia raportu " & lObjRK.NrDokumentu
                            fDataZamkniecia.Show()
                            fDataZamkniecia.PVSetFocus("DEFAULT")
                        End If
                    Else
                        MsgBox("Zaznaczony raport kasowy jest już zamknięty.")
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case "REOPEN"
                ' Reopening requires the Admin role, not the DokumentyKasowe rights.
                If (ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)) Then
                    lObjRK = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CRaportKasowy)
                    ' Only a closed report that has not been posted (Ksiegi = No) can be reopened.
                    If (lObjRK.Status = CRaportKasowy.eStatus.Zamkniety And lObjRK.Ksiegi = CApp.YesNo.No) Then
                        ' The status change is saved inside a transaction. It is committed and the
                        ' grid refilled only when Save succeeds; otherwise it is rolled back and
                        ' the CRet message is shown.
                        lObjRK.BeginTrans()
                        lObjRK.Status = CRaportKasowy.eStatus.Otwarty
                        lRet = lObjRK.Save
                        If (lRet.BResult) Then
                            lObjRK.CommitTrans()
                            FillDataGrid()
                        Else
                            lObjRK.RollbackTrans()
                            lRet.MessageBox("Otwieranie zamkniętego raportu.", MsgBoxStyle.Information)
                        End If
                    Else
                        MsgBox("Zaznaczony raport kasowy nie jest zamknięty lub jest zaksięgowany.")
                    End If

                Else
                    MsgBox("Brak wystarczających uprawnień. Wymagane uprawnienia administratora.")
                End If
            Case "PRINTRAPORT"
                lObjRK = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CRaportKasowy)
                If (Not IsNothing(lObjRK)) Then
                    ' The report window is shown first and then given the report to display.
                    lObjPrint = New CReportDokKasRap(lObjRK)
                    Dim ofrm As New frmBaseReport
                    ofrm.Show()
                    ofrm.SetReport(lObjPrint)
                End If
            Case "PRINTDOKALLEW"
                ' Each click creates a new dialog with both range ends set to the system date. The
                ' report is built in fPrintDokKasAllEw_PVFormEvent.
                fPrintDokKasAllEw = New frmPrintDokKasAllEw()
                fPrintDokKasAllEw.Item = New CFiltrDataOdDo("Data", ObjApp.DataSystemowa, ObjApp.DataSystemowa)
                fPrintDokKasAllEw.Show()
                fPrintDokKasAllEw.PVSetFocus("DEFAULT")
            Case "KSIEGUJ"
                ' Posting needs AllowAdd on accounting documents. The report must also be closed
                ' and pass GetAllowKsiegi, and the user must confirm; the prompt defaults to No.
                If (Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any)) Then
                    MsgBox("Brak wystarczających uprawnień. Wymagane uprawnienia do tworzenia dokumentów księgowych.")
                    Exit Sub
                End If

                ' The row index is kept so the same position can be focused again after
                ' FillDataGrid reloads the grid.
                lRow = DtGrid.CurrentRowIndex
                lObjRK = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CRaportKasowy)
                If Not IsNothing(lObjRK) Then
                    If (lObjRK.Status = CRaportKasowy.eStatus.Otwarty) Then
                        MsgBox("Raport kasowy " & lObjRK.NrDokumentu & " jest otwarty!", MsgBoxStyle.Exclamation, "Księgowanie raportu kasowego")
                        Exit Sub
                    End If

                    lRet = lObjRK.GetAllowKsiegi
                    If Not lRet.BResult Then
                        Call lRet.MessageBox("Księgowanie raportu kasowego", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If MsgBox("Zaksięgować dokumenty raportu kasowego " & lObjRK.NrDokumentu & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Księgowanie raportu kasowego") = MsgBoxResult.Yes Then
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        Dim count As Integer = 0
                        Dim frmProgress As New frmProgress
                        frmProgress.ItemProgress = New CProgress(0, "Tworzenie dokumentów czynszowych ...", "Postęp")
                        frmProgress.AllowCancel = False
                        frmProgress.Show()
                        ' Each document not yet posted is passed to Zaksieguj, and already posted
                        ' ones are skipped. The loop stops at the first failure, showing the text
                        ' from lRet.Data(0).
                        For Each lObj In lObjRK.Dokumenty
                            count += 1
                            ' Progress is count/total*100 converted with CInt. For example,
                            ' document 3 of 8 gives 37.5, which rounds to 38.
                            frmProgress.ItemProgress = New CProgress(CInt(count / lObjRK.Dokumenty.Count * 100), "Tworzenie dokumentów księgowych ... (" & count & " z " & lObjRK.Dokumenty.Count & ")", "Postęp")
                            If lObj.Ksiegi = CApp.YesNo.No Then
                                lRet = lObj.Zaksieguj()
                                If Not lRet.BResult Then
                                    lStrMsg = "Wystąpił problem podczas przetwarzania dokumentu: " & lObj.NrDokumentu & vbCrLf
                                    lStrMsg &= "Opis problemu: " & CType(lRet.Data(0), String)
                                    MsgBox(lStrMsg, MsgBoxStyle.Critical, "Księgowanie")
                                    Exit For
                                End If
                            End If
                            If (frmProgress.CancelPresed) Then Exit For
                        Next
                        ' The progress form is closed and the grid refilled whether the loop
                        ' finished or stopped early.
                        If Not IsNothing(frmProgress) Then frmProgress.Close()
                        frmProgress = Nothing

                        FillDataGrid()
                        SetFocusRow(lRow)
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    End If
                End If
            Case Else
                ' Tags not handled above (for example, edit and filter actions) go to the base
                ' form.
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' On OK the report is reloaded and closed with the chosen date. On close both fields are
    ''' cleared, so the next ZAMKNIJRAPORT click can open a new dialog.
    ''' </summary>
    Private Sub fDataZamkniecia_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDataZamkniecia.PVFormEvent
        ' Formularz pobierający datę zamknięcia raportu kasowego
        Dim lObjDataZamkniecia As CDateTime
        Dim lObjRK As CRaportKasowy
        Dim lRet As CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjDataZamkniecia = CType(e.Item, CDateTime)
                ' The report is the one named on the date form when it opened, read again by Id.
                ' The status is checked again here because the report may have changed since then.
                lObjRK = CType(Me.PVGetDbItem(New CTag(mObjRKZamykany.Id)), CRaportKasowy)
                If (lObjRK.Status = CRaportKasowy.eStatus.Otwarty) Then
                    lObjRK.Status = CRaportKasowy.eStatus.Zamkniety
                    ' Only the date part of the chosen value is stored as DataDo; the time of day
                    ' is dropped.
                    lObjRK.DataDo = lObjDataZamkniecia.Value.Date
                    ' Unlike REOPEN, this save is not wrapped in an explicit transaction; on
                    ' failure the CRet message is shown and the grid is not refilled.
                    lRet = lObjRK.Save
                    If lRet.BResult Then
                        FillDataGrid()
                    Else
                        lRet.MessageBox("Zamykanie raportu.", MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("Zaznaczony raport kasowy jest już zamknięty.")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDataZamkniecia = Nothing
                mObjRKZamykany = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' On OK the chosen range is taken, and the dialog is closed and released before the
    ''' all-registers report is built and shown.
    ''' </summary>
    Private Sub fPrintDokKasAllEw_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintDokKasAllEw.PVFormEvent
        Dim lObj As CFiltrDataOdDo
        Dim lReport As CBaseReport
        Dim oFrm As frmBaseReport

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObj = CType(e.Item, CFiltrDataOdDo)
                fPrintDokKasAllEw.Close()
                fPrintDokKasAllEw = Nothing

                lReport = New CReportDokKasAllEw(lObj)
                oFrm = New frmBaseReport
                oFrm.Show()
                oFrm.SetReport(lReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokKasAllEw = Nothing
        End Select
    End Sub


End Class
