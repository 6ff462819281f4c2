''' <summary>
''' Edits one person's assignment on a case and lets them attach, open and remove the case's
''' documents. PVFillForm copies the assignment and its parent case into the controls. PVFillObject
''' writes back only the closing text and the done flag. PVKlawisze recomputes which controls are
''' enabled and is re-run after list refills, selection changes and checkbox clicks. On "OK",
''' PVButtonClick validates, saves the assignment and then the case inside one transaction, raises
''' an add or update form event and closes the form.
''' </summary>
Public NotInheritable Class frmSprawaUser
    Inherits frmBaseDbItem

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "PVOnFormLoad"
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Attached after the base load so the document list gets its context menu once the base
        ' setup has run.
        Me.ListVDokumenty.ContextMenu = Me.CtxMnuDokumenty
    End Sub
#End Region
#Region "PVFillForm"
    Protected Overrides Sub PVFillForm()
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        ' The title and most fields come from the parent case, so Parent is assumed to be a
        ' CSprawa; any other parent type makes these casts throw.
        Me.Text = CType(lObjOsobaSprawy.Parent, CSprawa).RejestrSpraw.Nazwa & "  - " & CType(lObjOsobaSprawy.Parent, CSprawa).FriendName & " nr " & CType(lObjOsobaSprawy.Parent, CSprawa).NrSprawy
        Me.TxtZleceniodawca.Text = lObjOsobaSprawy.Zleceniodawca.NazwiskoIImie & " (" & lObjOsobaSprawy.Zleceniodawca.Stanowisko & ")"
        Me.DtDataReakcji.Value = lObjOsobaSprawy.Termin
        Me.TxtKontrahent.Text = CType(lObjOsobaSprawy.Parent, CSprawa).Kontrahent.Nazwa & ", " & CType(lObjOsobaSprawy.Parent, CSprawa).Kontrahent.Miejscowosc & ", " & CType(lObjOsobaSprawy.Parent, CSprawa).Kontrahent.Ulica
        Me.TxtOpisSprawy.Text = CType(lObjOsobaSprawy.Parent, CSprawa).Tresc
        Me.TxtTrescDekretacji.Text = lObjOsobaSprawy.TrescDekretacji
        Me.TxtTrescZamkniecia.Text = lObjOsobaSprawy.TrescWykonania
        ' Maps the stored YesNo flag onto the checkbox, so any value other than Yes shows as
        ' unchecked.
        Me.ChkZalatwiona.Checked = (lObjOsobaSprawy.Zalatwiona = torlerel.CApp.YesNo.Yes)
        ' Index 0 selects the first document if the case has one; with no documents nothing is
        ' selected.
        Me.FillListV(0)
    End Sub
#End Region
#Region "PVFillObject"
    Protected Overrides Sub PVFillObject()
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        ' Only the closing text and the done flag are written back; the other fields stay
        ' read-only on this form.
        lObjOsobaSprawy.TrescWykonania = Me.TxtTrescZamkniecia.Text
        If Me.ChkZalatwiona.Checked Then
            lObjOsobaSprawy.Zalatwiona = CApp.YesNo.Yes
        Else
            lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No
        End If
    End Sub
#End Region
#Region "PVKlawisze"
    Protected Overrides Sub PVKlawisze()
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        MyBase.PVKlawisze()
        ' VB "And" is not short-circuit, so every operand is evaluated. The closing text is
        ' editable only when the box is ticked, the current user is the assignee, the case is not
        ' closed, and the stored flag is still No. For example, an assignee ticking the box on an
        ' open assignment can type, but once the flag is saved as Yes the text locks.
        Me.TxtTrescZamkniecia.Enabled = Me.ChkZalatwiona.Checked And _
                                        (lObjOsobaSprawy.Zleceniobiorca.Id = MdlMain.ObjApp.CurrentUser.Id And _
                                        CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona) _
                                        And _
                                        lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No
        ' New documents can be added only while both the case and this assignment are still open.
        Me.CtxMnuDokumentyNew.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No
        ' Opening needs exactly one selected row but, unlike delete, stays allowed after this
        ' assignment is marked done.
        Me.CtxMnuDokumentyOpen.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        (Me.ListVDokumenty.SelectedItems.Count = 1)
        Me.CtxMnuDokumentyDelete.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        (Me.ListVDokumenty.SelectedItems.Count = 1) _
                                        And _
                                        lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No
        Me.TBarDokumentyNew.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No

        Me.TBarDokumentyOpen.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        (Me.ListVDokumenty.SelectedItems.Count = 1)
        Me.TBarDokumentyDelete.Enabled = CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                        And _
                                        (Me.ListVDokumenty.SelectedItems.Count = 1) _
                                        And _
                                        lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No
        ' Only the assignee can tick the box, and only until the case or the assignment is closed;
        ' after a save with Yes it stays locked.
        Me.ChkZalatwiona.Enabled = lObjOsobaSprawy.Zleceniobiorca.Id = MdlMain.ObjApp.CurrentUser.Id _
                                    And _
                                    CType(lObjOsobaSprawy.Parent, CSprawa).Status <> CSprawa.eStatus.Zalatwiona _
                                    And _
                                    lObjOsobaSprawy.Zalatwiona = CApp.YesNo.No

        ' OK and Save follow validation, so ticking the box with empty closing text disables both.
        Dim lObjRet As CRet = Me.PVValidateForm
        Me.BtOk.Enabled = lObjRet.BResult
        Me.BtSave.Enabled = lObjRet.BResult

    End Sub
#End Region
#Region "PVValidateForm"
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        ' Text of only spaces counts as empty after Trim, so "   " fails; an unticked box always
        ' passes.
        If Me.ChkZalatwiona.Checked And Trim(Me.TxtTrescZamkniecia.Text) = "" Then
            lBResult = False
        End If
        Return New CRet(lBResult)
    End Function
#End Region

#Region "FillListV"
    Private Sub FillListV(ByVal IndexPozycji As Integer)
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        Me.ListVDokumenty.SuspendLayout()
        Me.ListVDokumenty.Items.Clear()
        For Each lObjDokumentSprawy As CDokumentSprawy In CType(lObjOsobaSprawy.Parent, CSprawa).Dokumenty
            ' The first column shows the 1-based position, for example a document with Index 0 is
            ' shown as "1".
            Dim lObjLVItem As ListViewItem = Me.ListVDokumenty.Items.Add(lObjDokumentSprawy.Index + 1)
            lObjLVItem.SubItems.Add(lObjDokumentSprawy.Nazwa)
            lObjLVItem.SubItems.Add(lObjDokumentSprawy.User.NazwiskoIImie)
            ' Selects and scrolls to the row whose Index matches the argument; if none matches, no
            ' row is selected.
            If lObjDokumentSprawy.Index = IndexPozycji Then
                lObjLVItem.Selected = True
                lObjLVItem.Focused = True
                lObjLVItem.EnsureVisible()
            End If
        Next
        Me.ListVDokumenty.ResumeLayout()
        ' Button states depend on the selection, so they are recomputed after every refill.
        Me.PVKlawisze()
    End Sub
#End Region

#Region "ListVDokumenty"
    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        ' Open and delete depend on there being exactly one selected row, so states refresh on
        ' every selection change.
        Me.PVKlawisze()
    End Sub

    Private Sub ListVDokumenty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVDokumenty.KeyDown
        Select Case e.KeyCode
            ' F2 checks only the selection count, not the toolbar state that governs the Open
            ' button.
            Case Windows.Forms.Keys.F2
                If Me.ListVDokumenty.SelectedItems.Count = 1 Then
                    Me.PVButtonClick("OPENDOKUMENT")
                    e.Handled = True
                End If
            Case Windows.Forms.Keys.Insert
                ' Insert follows the toolbar New button state, so it is ignored once the case or
                ' assignment is closed.
                If Me.TBarDokumentyNew.Enabled Then
                    Me.PVButtonClick("NEWDOKUMENT")
                    e.Handled = True
                End If
        End Select
    End Sub

#End Region
#Region "PVButtonClick"
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lObjRet As New CRet
        Dim lObjOsobaSprawy As COsobaSprawy = CType(Item, COsobaSprawy)
        Dim lObjDokumentSprawy As CDokumentSprawy = Nothing
        Select Case lStrTag
            Case "OK"
                lObjRet = Me.PVValidateForm()
                If lObjRet.BResult Then
                    Dim lObjSprawa As CSprawa = CType(lObjOsobaSprawy.Parent, CSprawa)
                    Dim lBIsNew As Boolean = False
                    Me.PVFillObject()
                    Cursor.Current = Cursors.WaitCursor
                    ' Taken before saving, so it reflects whether the case was unsaved when OK was
                    ' pressed.
                    lBIsNew = (lObjSprawa.Id = 0)
                    ' Both saves run inside the transaction, so the rollback below covers
                    ' lObjOsobaSprawy.Save and lObjSprawa.Save.
                    lObjSprawa.BeginTrans()
                    Dim lObjRetSave As New CRet
                    lObjRetSave = lObjOsobaSprawy.Save()
                    ' The case is saved only if the assignment saved; either failure leads to a
                    ' rollback.
                    If lObjRetSave.BResult Then
                        lObjRetSave = lObjSprawa.Save()
                    End If
                    If lObjRetSave.BResult Then
                        lObjSprawa.CommitTrans()
                    Else
                        lObjSprawa.RollbackTrans()
                    End If
                    Cursor.Current = Cursors.Default
                    ' Listeners get an add event for a case that was new and an update event
                    ' otherwise, and the form closes only after a successful commit.
                    If lObjRetSave.BResult Then
                        Cursor.Current = Cursors.WaitCursor
                        If lBIsNew Then
                            Me.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, lObjOsobaSprawy))
                        Else
                            Me.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, lObjOsobaSprawy))
                        End If
                        Cursor.Current = Cursors.Default
                        Me.Close()
                    Else
                        ' On failure the form stays open with the user's edits so they can retry.
                        lObjRetSave.MessageBox()
                    End If
                    lObjRet = lObjRetSave
                Else
                    Beep()
                    ' Returns a failure carrying the first message of the validation result.
                    lObjRet = New CRet(False, lObjRet.StrResLst(0))
                End If
            Case "NEWDOKUMENT"
                Dim lObjOFD As New OpenFileDialog
                lObjOFD.CheckFileExists = True
                lObjOFD.Multiselect = False
                If lObjOFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The document is created for this assignment but stored in the parent case's
                    ' collection, which is what the list shows.
                    lObjDokumentSprawy = New CDokumentSprawy(lObjOsobaSprawy)
                    lObjDokumentSprawy.SrcFile = lObjOFD.FileName
                    CType(lObjOsobaSprawy.Parent, CSprawa).Dokumenty.Add(lObjDokumentSprawy)
                    ' Refills the list and selects the new document by its Index.
                    Me.FillListV(lObjDokumentSprawy.Index)
                End If
            Case "OPENDOKUMENT"
                ' Relies on list rows being in the same order as the collection, which FillListV
                ' guarantees by adding rows while enumerating it.
                lObjDokumentSprawy = CType(lObjOsobaSprawy.Parent, CSprawa).Dokumenty.Item(Me.ListVDokumenty.SelectedItems.Item(0).Index)
                Try
                    ' For a completed assignment the file is opened from a temp copy, so edits
                    ' made in the opened program do not touch the stored file.
                    If lObjOsobaSprawy.Zalatwiona = CApp.YesNo.Yes Then

                        Dim lStrFileName As String = ""
                        Dim lStrTempPath As String = ""
                        lStrFileName = System.IO.Path.GetFileName(lObjDokumentSprawy.FileNameAndPath)
                        lStrTempPath = System.IO.Path.GetTempPath()
                        ' CopyFile without overwrite throws if the target exists, so a leftover
                        ' temp file of the same name is deleted first.
                        If My.Computer.FileSystem.FileExists(lStrTempPath & lStrFileName) Then
                            My.Computer.FileSystem.DeleteFile(lStrTempPath & lStrFileName)
                        End If
                        My.Computer.FileSystem.CopyFile(lObjDokumentSprawy.FileNameAndPath, lStrTempPath & lStrFileName)
                        System.Diagnostics.Process.Start(lStrTempPath & lStrFileName)
                    Else
                        System.Diagnostics.Process.Start(lObjDokumentSprawy.FileNameAndPath)
                    End If
                Catch ex As Exception
                    ' Any failure, such as a missing file or no associated program, is shown as a
                    ' warning and not propagated.
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Otwieranie pliku")
                End Try
            Case "DELETEDOKUMENT"
                lObjDokumentSprawy = CType(lObjOsobaSprawy.Parent, CSprawa).Dokumenty.Item(Me.ListVDokumenty.SelectedItems.Item(0).Index)
                ' Only the user who attached a document may delete it; others get a warning and
                ' nothing changes.
                If lObjDokumentSprawy.User.Id = MdlMain.ObjApp.CurrentUser.Id Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter does not
                    ' delete.
                    If MsgBox("Usunąć dokument " & lObjDokumentSprawy.Nazwa & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                        CType(lObjOsobaSprawy.Parent, CSprawa).Dokumenty.Remove(lObjDokumentSprawy)
                        ' After removal the list is refilled selecting Index 0, the first
                        ' document.
                        Me.FillListV(0)
                    End If
                Else
                    MsgBox("Nie można usunąć dokumentu załączonego przez innego użytkownika!", MsgBoxStyle.Exclamation, "Usuwanie załączonego dokumentu")
                End If
            Case Else
                ' Other tags are handled by the base form and their result is returned directly.
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return lObjRet
    End Function
#End Region

    Private Sub ChkZalatwiona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkZalatwiona.Click
        ' Ticking or clearing the box changes the closing text state and validation, so button
        ' states are recomputed.
        Me.PVKlawisze()
    End Sub

End Class
