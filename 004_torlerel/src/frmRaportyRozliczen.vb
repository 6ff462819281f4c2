''' <summary>
''' Lists settlement reports from tbRaportyRozliczen, ordered by Nazwa, on top of frmBaseListV,
''' which gets from these overrides its query, item objects, edit form and security role. An extra
''' "IMPORT" context-menu entry opens one import dialog. When that dialog reports OK, reports are
''' imported into ObjApp.Db from the chosen source register and period, and the list form closes on
''' success.
''' </summary>
Public NotInheritable Class frmRaportyRozliczen
  Inherits torlerel.frmBaseListV

  Private WithEvents fEwImport As frmEwImport

  Protected Overrides Sub PVOnFormLoad()
    MyBase.PVOnFormLoad()

    '- Context menu
    ListV.ContextMenu = Nothing
    ' The added item's "IMPORT" tag comes back to this form through PVButtonClick.
    ListV.ContextMenuStrip = MyBase.BaseCtxMnuStrip
    MyBase.PVAddStripMenuItem(MyBase.BaseCtxMnuStrip, New System.Windows.Forms.ToolStripSeparator)
    MyBase.PVAddStripMenuItem(MyBase.BaseCtxMnuStrip, "Importuj raporty z innej ewidencji", "IMPORT", Nothing)

  End Sub

  Protected Overrides Function PVGetDbItem(ByVal lObjTag As torlerel.CTag) As torlerel.CBaseDbObject
    Return New CRaportRozliczenia(lObjTag.Id)
  End Function

  Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
    Return New frmRaportRozliczenia
  End Function

  Protected Overrides Function PVGetSecurityRole() As torlerel.CSecurityRole
    Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.TypyRozliczen)
  End Function

  Protected Overrides Function SqlCommand() As torlerel.CSqlCommand
    Return New CSqlCommand("SELECT * ", "FROM tbRaportyRozliczen", "ORDER BY Nazwa")
  End Function

  Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
    Select Case lStrButtonTag

      Case "IMPORT"
        ' Only one import dialog can be open: while fEwImport is set, further clicks do nothing.
        ' The event handler clears it.
        If IsNothing(Me.fEwImport) Then
          Me.fEwImport = New frmEwImport
          Me.fEwImport.Item = New CEwImportParams(CBaseEwImport.eTyp.RaportyRozliczen)
          Me.fEwImport.Show()
          Me.fEwImport.PVSetFocus("")
        End If

      Case Else
        MyBase.PVButtonClick(lStrButtonTag)

    End Select
  End Sub

  Private Sub fEwImport_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fEwImport.PVFormEvent

    Select Case e.Event

      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lObjEwParam As CEwImportParams = e.Item

        Dim lr As New CRet

        ' The dialog is closed and its reference cleared before the import runs, so a later IMPORT
        ' click opens a new dialog.
        Me.fEwImport.Close() : Me.fEwImport = Nothing

        Me.Cursor = Cursors.WaitCursor

        Dim lDbSource As New CDb
        Dim lObjEwImportRaportyRozliczen As New CEwImportRaportyRozliczen(ObjApp.Db, lDbSource, New torlerel.COldNewItemsCollection)

        ' Import and CloseSrcDb run only when the source database opens; otherwise only the error
        ' is shown.
        lr = lObjEwImportRaportyRozliczen.OpenSrcDb(lObjEwParam.Ewidencja, lObjEwParam.OkresEwidencji)

        If lr.BResult Then
          lr = lObjEwImportRaportyRozliczen.Import()

          Me.Cursor = Cursors.Default

          lObjEwImportRaportyRozliczen.CloseSrcDb()

          If lr.BResult Then
            MsgBox("Importowanie zakończone powodzeniem.", MsgBoxStyle.Information, "Import")
            Me.Close()
          Else
            lr.MessageBox("Import raportów rozliczeń", MsgBoxStyle.Information)
          End If
        Else
          Me.Cursor = Cursors.Default
          lr.MessageBox("Import raportów rozliczeń", MsgBoxStyle.Information)
        End If

        ' This also resets the cursor when OpenSrcDb fails.
        Me.Cursor = Cursors.Default
        lDbSource = Nothing


      Case Else
        ' Any other dialog event only drops the reference, so the next IMPORT click creates a new
        ' dialog.
        Me.fEwImport = Nothing

    End Select
  End Sub

End Class
