''' <summary>
''' Lists the rows of tbSekcjeSprFinPoza ordered by Sort and then Nazwa, and edits each row in
''' frmSekcjaSprFinPoza, with access tied to the PlanKontPoza role. An extra context-menu entry
''' opens a single frmEwImport window. When that window reports OK, the chosen ledger and period are
''' opened as a source database. Its sections are then imported, the source is closed, and on
''' success this list form closes itself.
''' </summary>
Public NotInheritable Class frmSekcjeSprFinPoza
    Inherits frmBaseListV
    Private WithEvents fEwImport As frmEwImport

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old ContextMenu is cleared so that the strip, which carries the import entry added
        ' below, is the menu the list shows.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
        Call PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "Importuj z innej ewidencji", "IMPORT", Nothing)
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = New CSekcjaSprFinPoza(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmSekcjaSprFinPoza
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.PlanKontPoza)
    End Function

    Protected Overrides Function SqlCommand() As CSqlCommand
        SqlCommand = New CSqlCommand("SELECT * ", _
                                     "FROM tbSekcjeSprFinPoza", _
                                     "ORDER BY Sort, Nazwa")
    End Function

    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)
        Dim lRet As CRet = New CRet()
        Select Case lStrButtonTag
            Case "IMPORT"
                Me.Cursor = Cursors.WaitCursor
                ' While an import window is already open, further clicks only flash the wait
                ' cursor and do not open a second one.
                If IsNothing(fEwImport) Then
                    fEwImport = New frmEwImport
                    fEwImport.Item = New CEwImportParams(CBaseEwImport.eTyp.SekcjeSprFinPoza)
                    fEwImport.Show()
                    fEwImport.PVSetFocus("")
                End If
                Me.Cursor = Cursors.Default
            Case Else
                Call MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub fEwImport_PVFormEvent(sender As System.Windows.Forms.Form, e As CFormEvent) Handles fEwImport.PVFormEvent
        Dim lRet As New CRet()
        Dim lObjParams As CEwImportParams
        Dim lItemImport As CEwImportSekcjeSprFinPoza
        Dim lObjDb As CDb

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The parameters are taken from the event before the window is closed, and
                ' clearing fEwImport lets a later click open a new window.
                lObjParams = e.Item
                fEwImport.Close()
                fEwImport = Nothing
                Me.Cursor = Cursors.WaitCursor
                lObjDb = New CDb()
                ' The import reads through ObjApp.Db and through a new CDb instance, which is
                ' released at the end of this handler.
                lItemImport = New CEwImportSekcjeSprFinPoza(ObjApp.Db, lObjDb, New COldNewItemsCollection())
                lRet = lItemImport.OpenSrcDb(lObjParams.Ewidencja, lObjParams.OkresEwidencji)
                ' If the source ledger cannot be opened, the reason is shown and the list stays
                ' open.
                If lRet.BResult Then
                    lRet = lItemImport.Import()
                    Me.Cursor = Cursors.Default
                    ' The source database is closed after Import whether it succeeded or failed,
                    ' but only on the path where it was opened.
                    Call lItemImport.CloseSrcDb()
                    If lRet.BResult Then
                        MsgBox("Importowanie zakończone powodzeniem.", MsgBoxStyle.Information, "Import")
                        ' The list closes only after a successful import, so the user does not see
                        ' its rows before the import.
                        Me.Close()
                    Else
                        lRet.MessageBox("Import sekcji sprawozdania finansowego", MsgBoxStyle.Information)
                    End If
                Else
                    Me.Cursor = Cursors.Default
                    lRet.MessageBox("Import sekcji sprawozdania finansowego", MsgBoxStyle.Information)
                End If
                ' The cursor is reset once more so that both branches end with the default cursor.
                Me.Cursor = Cursors.Default
                lObjDb = Nothing
            Case Else
                ' Any other event only drops the reference, which lets the import entry open a
                ' fresh window next time.
                fEwImport = Nothing
        End Select
    End Sub
End Class
