' Shows non-accounting documents from the V_DOKUMENTY_POZAKSIEGOWE view in a read-only grid by
' overriding the hooks of frmBaseDataGrid. It builds one "New" menu entry per document type, and
' each entry carries a "NEW"+Id tag that PVButtonClick parses to pick an editor. The editors
' report adds and updates back through PVFormEvent. That refreshes the grid and raises the base
' grid event, whose handler moves focus to the saved row. Posting runs every selected row in its
' own transaction and stops at the first failure.
Imports CrystalDecisions.CrystalReports.Engine

Public NotInheritable Class frmDokumentyPozaksiegowe
  Inherits frmBaseDataGrid

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  ''' <summary>
  ''' These hold the most recently opened editor of each kind so that its PVFormEvent is handled
  ''' here. Assigning a new form to a WithEvents field unhooks the previous one, so only the latest
  ''' editor of each kind reports back.
  ''' </summary>
  Private WithEvents fDokumentPozaZak As frmDokumentPozaPrzychZak
  Private WithEvents fDokumentPozaWb As frmDokumentPozaWb
  Protected Overrides Function PVGetSecurityRole() As CSecurityRole
    Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyPozaksiegowe)
  End Function

  Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
    Get
      ' The list is grouped by ledger, then period, then document type, and within those it is
      ' ordered by sequence number.
      Return New CSqlCommand("SELECT * FROM V_DOKUMENTY_POZAKSIEGOWE", "", "ORDER BY Ksiegi, IdOkresu, IdTypuDokumentu, NrKolejny")
    End Get
  End Property

  Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
    ' The status column has no header text and is only 20 pixels wide.
    lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
    lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
    lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr ewidencyjny", 200, HorizontalAlignment.Left, "", True))
    lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 200, HorizontalAlignment.Left, "", True))
    lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 380, HorizontalAlignment.Left, "", True))
    ' The grid is never edited in place; documents are changed only in the separate editor forms
    ' opened from PVButtonClick.
    DtGrid.FullRowSelect = True
    DtGrid.IsEditable = False
  End Sub
  Protected Overrides Sub PVSetToolStripMenus()
    MyBase.PVSetToolStripMenus()
    Dim lBlnIsOpen As Boolean = False
    ' The document types are reloaded before the loop below, so the New submenu reflects the
    ' current list each time the menus are built.
    ObjApp.TypyDokumentowPozaksiegowych.FillCollection(True)
    Dim lOkres As COkres
    ' The period is looked up by the user's configured year with 0 as the second index. If nothing
    ' is found, lBlnIsOpen stays False.
    If Not IsNothing(ObjApp.Okresy(ObjApp.CurrentUser.Config.Okres.Rok, 0)) Then
      lOkres = ObjApp.Okresy(ObjApp.CurrentUser.Config.Okres.Rok, 0)
      If lOkres.Status = COkres.StatusOkresu.Otwarty Then
        lBlnIsOpen = True
      Else
        lBlnIsOpen = False

      End If
    End If
    For Each lTypDokumentu As CTypDokumentuPozaksiegowego In ObjApp.TypyDokumentowPozaksiegowych
      Select Case lTypDokumentu.Rola
        ' Accrual, settlement and interest types get no menu entry at all, so documents of these
        ' roles cannot be started from this list.
        Case CTypDokumentuPozaksiegowego.eRole.Naliczenie, CTypDokumentuPozaksiegowego.eRole.Rozliczenie, CTypDokumentuPozaksiegowego.eRole.Odsetki
        ' Opening-balance documents can only be created while the year's period is open.
        Case CTypDokumentuPozaksiegowego.eRole.Bo
          If lBlnIsOpen Then
            ' The tag is "NEW" followed by the type Id, for example Id 7 gives "NEW7".
            ' PVButtonClick splits it back into the prefix and the number.
            PVAddToolStripDropDownItem(BaseToolStripNew, lTypDokumentu.ToText, "NEW" & lTypDokumentu.Id)
          End If

        Case Else
          PVAddToolStripDropDownItem(BaseToolStripNew, lTypDokumentu.ToText, "NEW" & lTypDokumentu.Id)
      End Select

    Next
    PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT")
    PVAddToolStripDropDownItem(BaseToolStripPrint, "Dokumenty", "PRINTDOKUMENTY", "PRINTDOKUMENTY")
    PVAddToolStripDropDownItem(BaseToolStripExt, "Księguj zaznaczone dokumenty!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))

  End Sub
  Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
    MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
    Dim lObjFiltr As CFiltrDokumentyPozaksiegowe
    lObjFiltr = Filtr
    ' Both print entries require a current row, even though PRINTDOKUMENTY prints by filter rather
    ' than by row.
    PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENT", DtGrid.CurrentRowIndex >= 0)
    PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTY", DtGrid.CurrentRowIndex >= 0)
    ' Posting is enabled only when a filter exists, it restricts the status to Bufor, and a row is
    ' current. This keeps posting limited to documents that are still in the buffer.
    PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGUJ", Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim lObjFiltr As CFiltrDokumentyPozaksiegowe
    ' The filter is read before the base call so the checks below use the same object.
    lObjFiltr = Filtr
    MyBase.PVKlawisze()
    If Not IsNothing(lObjFiltr) Then
      IsEditable = True
    Else
      IsEditable = False
      DtGrid.IsEditable = False
    End If
    ' Delete follows the same rule as posting: only buffered documents shown under a Bufor filter
    ' can be removed.
    PVSetEnabledToolStripItem(eToolStripItemType.Delete, Not IsNothing(lObjFiltr) AndAlso (lObjFiltr.StatusDokumentu.Is And lObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
  End Sub
  Private Sub frmDokumentyKsiegowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent
    Select Case e.EventType
      Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
      Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
      Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
        Dim lObjFiltr As CFiltrDokumentyPozaksiegowe
        lObjFiltr = e.Item
      Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
        Dim lObjDokumentPoza As CDokumentPozaksiegowy
        lObjDokumentPoza = e.Item
        ' After an add or update, the row is found again by Id in the refreshed view and focused.
        ' This relies on FillDataGrid having already run in the editor event handlers.
        SetFocusRow(FindRowInDataView("Id", lObjDokumentPoza.Id))
    End Select
  End Sub
  Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
    ' Returns the generic editor for every document. Its Item is set by the caller.
    Return New frmDokumentPozaksiegowy

  End Function

  Protected Overrides Function PVGetFormFiltr() As frmBaseItem
    Return New frmFiltrDokumentyPozaksiegowe
  End Function

  Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
    Dim lObjDokument As New CDokumentPozaksiegowy
    ' The tag supplies the database Id, and the document is loaded fresh from it.
    lObjDokument.Fill(lObjTag.Id)
    Return lObjDokument
  End Function

  Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
    ' The tag is split into a prefix and a number. For "NEW12", Left gives "NEW" and Mid from
    ' position 4 gives "12". A non-numeric suffix makes the click do nothing.
    Select Case Strings.Left(lStrButtonTag, 3)
      Case "NEW"
        If IsNumeric(Mid(lStrButtonTag, 4)) Then
          Dim lObjTypDokument As CTypDokumentuPozaksiegowego
          lObjTypDokument = New CTypDokumentuPozaksiegowego(CLng(Mid(lStrButtonTag, 4)))
          ' Work continues only if the type loaded by that Id has a positive Id.
          If lObjTypDokument.Id > 0 Then
            ' Without the add right, the user only gets a message and no document is created.
            If PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
              Dim lObjDokumentKsiegowy As CDokumentPozaksiegowy
              lObjDokumentKsiegowy = New CDokumentPozaksiegowy
              lObjDokumentKsiegowy.TypDokumentu = lObjTypDokument
              ' The type's role selects both the document's own role and its editor. Wb types
              ' start as WBWplata in the bank editor. Przychody and Koszty types share one editor
              ' with the matching role. Every other type uses the generic editor.
              Select Case lObjDokumentKsiegowy.TypDokumentu.Rola
                Case CTypDokumentuPozaksiegowego.eRole.Wb 'WB
                  lObjDokumentKsiegowy.Rola = CDokumentPozaksiegowy.eRola.WBWplata
                  fDokumentPozaWb = New frmDokumentPozaWb
                  fDokumentPozaWb.Item = lObjDokumentKsiegowy
                  fDokumentPozaWb.Show()
                  fDokumentPozaWb.PVSetFocus("DEFAULT")
                Case CTypDokumentuPozaksiegowego.eRole.Przychody 'Przychody
                  lObjDokumentKsiegowy.Rola = CDokumentPozaksiegowy.eRola.Przychody
                  fDokumentPozaZak = New frmDokumentPozaPrzychZak
                  fDokumentPozaZak.Item = lObjDokumentKsiegowy
                  fDokumentPozaZak.Show()
                  fDokumentPozaZak.PVSetFocus("DEFAULT")

                Case CTypDokumentuPozaksiegowego.eRole.Koszty
                  lObjDokumentKsiegowy.Rola = CDokumentPozaksiegowy.eRola.Koszty
                  fDokumentPozaZak = New frmDokumentPozaPrzychZak
                  fDokumentPozaZak.Item = lObjDokumentKsiegowy
                  fDokumentPozaZak.Show()
                  fDokumentPozaZak.PVSetFocus("DEFAULT")


                Case Else
                  ' An opening-balance document is put in the opening-balance period, and both its
                  ' document date and its event date are set to that period's first day.
                  If lObjDokumentKsiegowy.TypDokumentu.Rola = CTypDokumentuPozaksiegowego.eRole.Bo Then
                    'Bilans otwarcia
                    lObjDokumentKsiegowy.Okres = ObjApp.Okresy.ItemBo
                    lObjDokumentKsiegowy.DataDokumentu = lObjDokumentKsiegowy.Okres.MinDate
                    lObjDokumentKsiegowy.DataZdarzenia = lObjDokumentKsiegowy.Okres.MinDate
                  End If

                  FrmDbItem = PVGetFormDbItem()
                  If Not IsNothing(lObjDokumentKsiegowy) Then
                    FrmDbItem.Item = lObjDokumentKsiegowy
                    FrmDbItem.Show()
                    FrmDbItem.PVSetFocus("DEFAULT")
                  End If
              End Select

            Else
              MsgBox("Brak wystarczających uprawnień.")
            End If
          End If
        End If
      Case Else
        Select Case lStrButtonTag
          Case "OPEN"
            ' Existing documents are routed by their own role rather than by their type. Roles not
            ' listed fall back to the base OPEN handling.
            Dim lObjDokument As CDokumentPozaksiegowy = GetDbItemAtRow(DtGrid.CurrentRowIndex)
            If Not IsNothing(lObjDokument) Then
              Select Case lObjDokument.Rola
                Case CDokumentPozaksiegowy.eRola.Przychody
                  fDokumentPozaZak = New frmDokumentPozaPrzychZak
                  fDokumentPozaZak.Item = lObjDokument
                  fDokumentPozaZak.Show()
                  fDokumentPozaZak.PVSetFocus("DEFAULT")
                Case CDokumentPozaksiegowy.eRola.Koszty
                  fDokumentPozaZak = New frmDokumentPozaPrzychZak
                  fDokumentPozaZak.Item = lObjDokument
                  fDokumentPozaZak.Show()
                  fDokumentPozaZak.PVSetFocus("DEFAULT")

                Case CDokumentPozaksiegowy.eRola.WBPrzychody, CDokumentPozaksiegowy.eRola.WBKoszty, CDokumentPozaksiegowy.eRola.WBWplata, CDokumentPozaksiegowy.eRola.WBWyplata
                  fDokumentPozaWb = New frmDokumentPozaWb
                  fDokumentPozaWb.Item = lObjDokument
                  fDokumentPozaWb.Show()
                  fDokumentPozaWb.PVSetFocus("DEFAULT")

                Case Else
                  MyBase.PVButtonClick(lStrButtonTag)
              End Select
            End If

          Case "KSIEGUJ"
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim lColSelectedRows As ArrayList
            ' Returns the indices of the selected grid rows. These are turned into documents one
            ' at a time below.
            lColSelectedRows = DtGrid.PVGetSelectedRows()
            Dim LFrm As frmProgress = New frmProgress
            LFrm.ItemProgress = New CProgress(0, "Księgowanie ...", "Postęp")
            LFrm.AllowCancel = False
            LFrm.Show()
            Dim lIntRowIndex As Integer
            Dim lIntPosition As Integer = 0
            Dim lObjDokumentPoza As CDokumentPozaksiegowy
            Dim lObjRet As CRet
            Dim lStrErrMsg As String = ""
            For Each lIntRowIndex In lColSelectedRows
              lIntPosition = lIntPosition + 1
              ' The percentage is computed before the row is processed. For example, the 3rd of 4
              ' rows shows CInt(3 / 4 * 100) = 75.
              LFrm.ItemProgress = New CProgress(CInt((lIntPosition / lColSelectedRows.Count) * 100), "Księgowanie ... (" & lIntPosition & " z " & lColSelectedRows.Count & ")", "Postęp")
              lObjDokumentPoza = Nothing
              lObjDokumentPoza = GetDbItemAtRow(lIntRowIndex)
              If Not IsNothing(lObjDokumentPoza) Then
                ' Each document is posted in its own transaction. On failure, only that document
                ' is rolled back; the ones already committed stay posted. The loop then stops
                ' after showing the document number and the first message returned.
                lObjDokumentPoza.BeginTrans()
                lObjRet = lObjDokumentPoza.Zaksieguj
                If lObjRet.BResult Then
                  lObjDokumentPoza.CommitTrans()
                Else
                  lObjDokumentPoza.RollbackTrans()
                  lStrErrMsg = "Wystąpił problem podczas księgowania dokumentu: " & lObjDokumentPoza.NrDokumentu & vbNewLine
                  lStrErrMsg = lStrErrMsg & "Opis problemu: " & lObjRet(0)
                  MsgBox(lStrErrMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Księgowanie dokumentów pozaksięgowych")
                  Exit For
                End If
              End If
              If LFrm.CancelPresed Then Exit For
            Next
            If Not IsNothing(LFrm) Then
              LFrm.Close()
            End If
            LFrm = Nothing
            ' The grid is reloaded even after a failure, so documents that were posted before the
            ' error show their new status.
            FillDataGrid()
            System.Windows.Forms.Cursor.Current = Cursors.Default


          Case "PRINTDOKUMENT"
            Dim lRep As CBaseReport
            Dim lFrm As frmBaseReport
            Dim lObjDokumentPoza As CDokumentPozaksiegowy = GetDbItemAtRow(DtGrid.CurrentRowIndex)
            If Not IsNothing(lObjDokumentPoza) Then
              lRep = New CReportDokumentPoza(lObjDokumentPoza)
              lFrm = New frmBaseReport
              lFrm.Show()
              ' The report form is shown first and the report is attached to it afterwards.
              lFrm.SetReport(lRep)
            End If

          Case "PRINTDOKUMENTY"
            Dim lRep As CBaseReport
            Dim lFrm As frmBaseReport
            ' The list report is built from the current filter, so it prints the filtered set
            ' rather than only the selected rows.
            lRep = New CReportDokumentyPoza(Filtr)
            lRep.SelectionFormula = ""
            lFrm = New frmBaseReport
            lFrm.Show()
            lFrm.SetReport(lRep)

          Case Else
            MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Select
  End Sub


  ''' <summary>
  ''' On add or update, the grid is refilled first and the base grid event is raised afterwards. The
  ''' base handler can then find the new or changed row by Id. For any event the field is cleared,
  ''' which detaches this handler from that editor.
  ''' </summary>
  Private Sub fDokumentPozaZak_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentPozaZak.PVFormEvent
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
        FillDataGrid()
        Dim lObjDbItem As CBaseDbObject = e.Item
        'Zaznaczamy nowo dodany (zmieniony) dokument ksiegowy na liście
        Select Case e.Event
          Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
            Me.PVRaiseBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, lObjDbItem))
          Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
            Me.PVRaiseBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, lObjDbItem))
        End Select
    End Select
    If Not fDokumentPozaZak Is Nothing Then
      fDokumentPozaZak = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Mirrors the handler above for the bank-document editor: refill, raise the add or update event
  ''' for row focus, then release the field.
  ''' </summary>
  Private Sub fDokumentPozaWb_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentPozaWb.PVFormEvent
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
        FillDataGrid()
        Dim lObjDbItem As CBaseDbObject = e.Item
        'Zaznaczamy nowo dodany (zmieniony) dokument ksiegowy na liście
        Select Case e.Event
          Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
            Me.PVRaiseBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, lObjDbItem))
          Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
            Me.PVRaiseBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, lObjDbItem))
        End Select
    End Select
    If Not fDokumentPozaWb Is Nothing Then
      fDokumentPozaWb = Nothing
    End If
  End Sub
End Class
