' Edits a CDokumentZewnetrzny item: it fills the name and description boxes from the item, and
' writes them back to it before saving. A file is attached either from disk or from the scan
' form's OK event, and both paths go through CreateTempFileFromExistingFile. After every change
' PVKlawisze recomputes the button states from the item's Id, its TempFile and PVValidateForm. The
' OK and SAVE tags save the record and its document inside one transaction and then notify
' listeners with an add or update event. OK closes the form, while SAVE keeps it open for more
' editing.
Imports System.IO
Imports System.Diagnostics


Public Class frmDokumentZewnetrzny
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Held WithEvents so the scan form's PVFormEvent reaches fImage_PVFormEvent; that handler
    ''' clears it when the scan form reports closing.
    ''' </summary>
    Private WithEvents fImage As frmImageScan

    Private WithEvents ObjProcess As Process


    ''' <summary>
    ''' Item is assigned to a CDokumentZewnetrzny variable, so this form expects its item to be of
    ''' that type.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim lObjDokZew As CDokumentZewnetrzny

        lObjDokZew = Item

        TxtNazwa.Text = lObjDokZew.Nazwa
        TxtOpis.Text = lObjDokZew.Opis

    End Sub

    ''' <summary>
    ''' Reverse of PVFillForm; PVButtonClick calls it before saving so the typed name and
    ''' description reach the saved object.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lObjDokZew As CDokumentZewnetrzny

        lObjDokZew = Item

        lObjDokZew.Nazwa = TxtNazwa.Text
        lObjDokZew.Opis = TxtOpis.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjDokZew As CDokumentZewnetrzny

        Dim lBVal As Boolean

        lObjDokZew = Item

        '' Dodawanie rekordu
        If lObjDokZew.Id = 0 Then

            ' A record with Id 0 has not been saved yet, so attaching a file needs the add right;
            ' an existing record needs the update right instead.
            BtOpen.Enabled = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any)

        Else

            BtOpen.Enabled = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any)

        End If

        '' Podgląd/Zapisz jako 
        '' Jesli nie ma zalączonego pliku
        If IsNothing(lObjDokZew.TempFile) Then

            ' With no temp file there is nothing to open or copy, so both actions are off and the
            ' type box shows "Brak".
            BtPreview.Enabled = False
            BtSaveAs.Enabled = False

            TxtTypDokumentu.Text = "Brak"


        Else

            ' Preview and save-as need both an extension and a nonzero Id, so a file attached to a
            ' new record stays unavailable for them until the record has an Id.
            If lObjDokZew.TempFile.FileExt = "" Or lObjDokZew.Id = 0 Then

                BtPreview.Enabled = False
                BtSaveAs.Enabled = False

            Else

                BtPreview.Enabled = True
                BtSaveAs.Enabled = True

            End If


            ' The type box shows the stored extension, or "Brak" when the extension is empty.
            If lObjDokZew.TempFile.FileExt = "" Then


                TxtTypDokumentu.Text = "Brak"

            Else

                TxtTypDokumentu.Text = lObjDokZew.TempFile.FileExt

            End If

        End If

        '' Buttony
        BtScan.Enabled = False

        ' OK and Save follow validation, so they stay disabled until there is a name and an
        ' attached file with an extension.
        lBVal = PVValidateForm.BResult

        BtOk.Enabled = lBVal
        BtSave.Enabled = lBVal

    End Sub

    ''' <summary>
    ''' Valid only when the trimmed name is non-empty and TempFile exists with a non-empty FileExt;
    ''' a name of only spaces fails.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lObjDokZew As CDokumentZewnetrzny

        Dim lBVal As Boolean

        lBVal = True

        lObjDokZew = Item

        If Trim(TxtNazwa.Text) = "" Then

            lBVal = False

        End If

        If IsNothing(lObjDokZew.TempFile) Then

            lBVal = False

        ElseIf lObjDokZew.TempFile.FileExt = "" Then

            lBVal = False

        End If

        PVValidateForm = New CRet(lBVal)

    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim lObjRet As New CRet

        Dim lObjRetSave As CRet

        Dim lObjFormEvent As CFormEvent

        Dim lBFormEvent As Boolean

        Dim lControl As Control

        Select Case lStrTag

            Case "OK"

                If PVValidateForm.BResult Then

                    PVFillObject()

                    Cursor.Current = Cursors.WaitCursor

                    ' Captured before Save, so the event type reflects whether the record was new
                    ' when the button was pressed.
                    lBFormEvent = (Item.Id = 0)
                    Item.BeginTrans()

                    lObjRetSave = Item.Save

                    If lObjRetSave.BResult Then
                        ' The document is stored only if the record saved; if either step fails,
                        ' the transaction begun on Item is rolled back as a whole.
                        lObjRetSave = CType(Item, CDokumentZewnetrzny).SaveDocToDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo)
                    End If

                    If lObjRetSave.BResult Then

                        Item.CommitTrans()

                    Else

                        Item.RollbackTrans()

                    End If

                    Cursor.Current = Cursors.Default

                    ' Listeners are notified only after a successful commit, never after a
                    ' rollback.
                    If lObjRetSave.BResult Then

                        Cursor.Current = Cursors.WaitCursor

                        If lBFormEvent Then

                            lObjFormEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, Item)

                        Else

                            lObjFormEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, Item)

                        End If

                        OnPVFormEvent(Me, lObjFormEvent)

                        Cursor.Current = Cursors.Default

                        Close()

                    Else

                        ' On failure the form stays open and the returned CRet carries the error.
                        lObjRetSave.MessageBox("", MsgBoxStyle.Information)

                    End If

                    lObjRet = lObjRetSave

                Else

                    ' Invalid fields produce a beep and a failing CRet, and nothing is saved.
                    Beep()
                    lObjRet = New CRet(False, "Złe dane w polach.")

                End If

            Case "SAVE"

                ' Same save sequence as OK, but the form stays open afterwards.
                If PVValidateForm.BResult Then

                    PVFillObject()

                    Cursor.Current = Cursors.WaitCursor

                    lBFormEvent = (Item.Id = 0)
                    Item.BeginTrans()

                    lObjRetSave = Item.Save
                    If lObjRetSave.BResult Then
                        lObjRetSave = CType(Item, CDokumentZewnetrzny).SaveDocToDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo)
                    End If

                    If lObjRetSave.BResult Then

                        Item.CommitTrans()

                    Else

                        Item.RollbackTrans()

                    End If

                    Cursor.Current = Cursors.Default

                    If lObjRetSave.BResult Then

                        Cursor.Current = Cursors.WaitCursor

                        ' The focused control is remembered before listeners run, then refocused
                        ' afterwards; the form itself takes focus if that control is gone or
                        ' cannot take focus.
                        lControl = Me.ActiveControl

                        If lBFormEvent Then

                            lObjFormEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, Item)

                        Else

                            lObjFormEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, Item)

                        End If

                        OnPVFormEvent(Me, lObjFormEvent)

                        If Not IsNothing(lControl) Then

                            If lControl.CanFocus Then
                                lControl.Focus()

                            Else

                                Me.Focus()

                            End If

                        Else
                            Me.Focus()

                        End If

                        ' Refreshes buttons because the Id may now be nonzero, which can enable
                        ' preview and save-as.
                        PVKlawisze()

                        Cursor.Current = Cursors.Default

                    Else

                        lObjRetSave.MessageBox("", MsgBoxStyle.Information)

                    End If

                    lObjRet = lObjRetSave

                Else

                    Beep()
                    lObjRet = New CRet(False, "Złe dane w polach.")

                End If

            Case Else

                ' Other tags go to the base class, and its result is returned directly.
                PVButtonClick = MyBase.PVButtonClick(lStrTag)
                Exit Function

        End Select

        PVButtonClick = lObjRet

    End Function

    Private Sub BtScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtScan.Click

        ' The scan form is shown non-modally with a new CImage; its result arrives later through
        ' fImage_PVFormEvent.
        fImage = New frmImageScan

        fImage.Item = New CImage
        fImage.Show()

        If IsNothing(fImage) Then
        End If
    End Sub

    Private Sub BtOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOpen.Click

        Dim lDokZew As CDokumentZewnetrzny
        lDokZew = Item
        Dim lDlgOpen As New OpenFileDialog
        Dim lRetOpen As New CRet

        ' Only one file that already exists on disk can be picked.
        lDlgOpen.CheckFileExists = True
        lDlgOpen.Multiselect = False

        If lDlgOpen.ShowDialog = DialogResult.OK Then
            ' The chosen path is handed to the item, and a failing result is shown to the user.
            lRetOpen = lDokZew.CreateTempFileFromExistingFile(lDlgOpen.FileName)

            If Not lRetOpen.BResult Then
                lRetOpen.MessageBox("", MsgBoxStyle.Information)
            End If

        End If

        ' Runs even when the dialog is cancelled, so the buttons always match the item.
        PVKlawisze()

    End Sub

    Private Sub fImage_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fImage.PVFormEvent
        Dim lImage As CImage
        Dim lDokZew As CDokumentZewnetrzny
        lDokZew = Item
        Dim lRetOpen As New CRet

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' The scanned image's FileName is attached the same way as a file picked with
                ' BtOpen.
                lImage = CType(e.Item, CImage)
                If Not IsNothing(lImage) Then
                    lRetOpen = lDokZew.CreateTempFileFromExistingFile(lImage.FileName)
                    If Not lRetOpen.BResult Then
                        lRetOpen.MessageBox("", MsgBoxStyle.Information)
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                ' Dropping the reference lets the next scan click create a fresh form.
                fImage = Nothing

        End Select

        PVKlawisze()
    End Sub

    Private Sub BtPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtPreview.Click
        Dim lDokZewTmp As CDokumentZewnetrzny

        lDokZewTmp = Item

        Try
            ' Starting a process with a file path opens it in the program the shell associates
            ' with its type; any error is shown instead of thrown.
            Process.Start(lDokZewTmp.TempFile.TempPathAndFileName)
        Catch ex As Exception
            MsgBox("Wystąpił problem podczas podglądu dokumentu. " & vbCrLf & ex.Message, , "Podgląd")
        End Try


    End Sub


    Private Sub BtSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSaveAs.Click

        Dim lDokZewTmp As CDokumentZewnetrzny
        lDokZewTmp = Item

        Dim lSaveAs As SaveFileDialog
        lSaveAs = New SaveFileDialog

        Dim lRet As New CRet

        ' The suggested name is "Nowy plik" followed by the stored extension.
        lSaveAs.FileName = "Nowy plik" & lDokZewTmp.TempFile.FileExt


        If lSaveAs.ShowDialog() = DialogResult.OK Then
            Try
                ' The overwrite flag is True, so a file already at the chosen path is replaced.
                File.Copy(lDokZewTmp.TempFile.TempPathAndFileName, lSaveAs.FileName, True)
            Catch ex As Exception
                MsgBox("Nie można zapisać pliku" & vbCrLf & ex.Message, vbCritical, "Zapisywanie")
            End Try

        End If

        PVKlawisze()


    End Sub

End Class
