''' <summary>
''' A list form for ELVONIX documents that overrides hooks of its base form. PVBeforeFillListV
''' supplies the query, and PVFillListVItem turns each row into a list item whose tag carries the
''' row Id. PVGetDbItem later uses that tag to load the document. PVButtonClick dispatches on a tag
''' string: NEW reads a chosen file into a new document and opens the detail form, DELETE refuses
''' published documents, and SENDTOIKM and DELETEFROMIKM ask for a password, call the service, flip
''' the Elvonix flag, save and refresh the list.
''' </summary>
Public NotInheritable Class frmDokumentyElvonix

    ''' <summary>
    ''' Both menu items stay Nothing until PVOnFormLoad creates them, and PVOnBaseCtxMnuStripOpening
    ''' enables or disables them.
    ''' </summary>
    Private lObjCtxMnuStripSendToElvonix As ToolStripMenuItem = Nothing
    Private lObjCtxMnuStripDeleteFromElvonix As ToolStripMenuItem = Nothing

    Protected Overrides Sub PVOnFormLoad()

        MyBase.PVOnFormLoad()

        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)

        lObjCtxMnuStripSendToElvonix = New ToolStripMenuItem("Publikuj dokument w ELVONIX")
        ' The tag string is the same as a Case label in PVButtonClick.
        lObjCtxMnuStripSendToElvonix.Tag = "SENDTOIKM"

        PVAddStripMenuItem(BaseCtxMnuStrip, lObjCtxMnuStripSendToElvonix)

        lObjCtxMnuStripDeleteFromElvonix = New ToolStripMenuItem("Usuń dokument z ELVONIX")
        lObjCtxMnuStripDeleteFromElvonix.Tag = "DELETEFROMIKM"

        PVAddStripMenuItem(BaseCtxMnuStrip, lObjCtxMnuStripDeleteFromElvonix)

        ' Clearing ContextMenu first leaves BaseCtxMnuStrip, with the two added items, as the
        ' list's only context menu.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip

    End Sub

    Protected Overrides Sub PVOnBaseCtxMnuStripOpening(ByVal lObjItem As ContextMenuStrip)

        MyBase.PVOnBaseCtxMnuStripOpening(lObjItem)

        ' Both ELVONIX actions read SelectedItems(0), so they are enabled only when exactly one row is
        ' selected.
        lObjCtxMnuStripSendToElvonix.Enabled = (ListV.SelectedItems.Count = 1)
        lObjCtxMnuStripDeleteFromElvonix.Enabled = (ListV.SelectedItems.Count = 1)

    End Sub

    ''' <summary>
    ''' An Id above zero loads the stored document with that Id; zero or a negative Id gives a new,
    ''' empty document object.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        If lObjTag.Id > 0 Then

            Return New CDokumentElvonix(lObjTag.Id)

        Else

            Return New CDokumentElvonix

        End If

    End Function

    ''' <summary>
    ''' Each Case reads the selection or the file system itself, and only DELETE (for unpublished
    ''' items) and unknown tags reach the base handler.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lObjDbItem As CDokumentElvonix = Nothing
        Dim lObjRet As New CRet
        Dim lObjFileTools As CFileTools = Nothing

        Select Case lStrButtonTag

            Case "NEW"

                Using OpenFileDialog As New OpenFileDialog

                If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then

                    lObjDbItem = New CDokumentElvonix

                    ' The file type is checked before the file is opened, so a rejected type shows
                    ' the returned message and nothing is read.
                    lObjRet = lObjDbItem.AllowFileType(OpenFileDialog.FileName)

                    If lObjRet.BResult = True Then

                        Dim lObjFi As New System.IO.FileInfo(OpenFileDialog.FileName)

                        ' The limit is 1024000 bytes, not 1048576. A file of exactly 1024000 bytes
                        ' passes, while a 1048576-byte file is rejected.
                        If lObjFi.Length <= 1024000 Then

                            lObjFileTools = New CFileTools

                            ' The file content is read with lObjDbItem.BinaryData as the target,
                            ' and the returned CRet tells whether the read succeeded.
                            lObjRet = lObjFileTools.ReadFromFile(OpenFileDialog.FileName, lObjDbItem.BinaryData)

                            If lObjRet.BResult = True Then

                                ' Only the bare file name is kept, without its folder. Data takes
                                ' just the date part of the file's last write time, so the time of
                                ' day is dropped.
                                lObjDbItem.FileName = System.IO.Path.GetFileName(OpenFileDialog.FileName)

                                lObjDbItem.Data = lObjFi.LastWriteTime.Date

                                ' The detail form is shown modeless with the unsaved document;
                                ' nothing is written to the database here.
                                Me.FrmDbItem = PVGetFormDbItem()
                                Me.FrmDbItem.Item = lObjDbItem
                                Me.FrmDbItem.Show()
                                Me.FrmDbItem.PVSetFocus("")

                            Else

                                lObjRet.MessageBox("Nowy dokument ELVONIX", MsgBoxStyle.Information)

                            End If

                        Else

                            Dim lStrMsg As String = "Wybrany plik przekracza dozwolony rozmiar! Maksymalny rozmiar pliku to 1 MB."

                            lStrMsg &= vbCrLf & ""

                            MsgBox(lStrMsg, MsgBoxStyle.Exclamation, "Nowy dokument ELVONIX")

                        End If

                    Else

                        lObjRet.MessageBox("Nowy dokument ELVONIX", MsgBoxStyle.Information)

                    End If

                End If

                End Using

            Case "DELETE"

                ' The document is reloaded through its tag Id, so the published check uses the
                ' stored flag rather than the list text.
                lObjDbItem = PVGetDbItem(ListV.SelectedItems(0).Tag)

                ' A published document has to be withdrawn with DELETEFROMIKM before it can be
                ' deleted.
                If lObjDbItem.Elvonix = CApp.YesNo.Yes Then

                    MsgBox("Nie można usunąć dokumentu opublikowanego w ELVONIX!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Usuwanie")

                Else

                    MyBase.PVButtonClick(lStrButtonTag)

                End If

            Case "SENDTOIKM"

                lObjDbItem = PVGetDbItem(ListV.SelectedItems(0).Tag)

                If lObjDbItem.Elvonix = CApp.YesNo.Yes Then

                    MsgBox("Dokument jest już opublikowany w ELVONIX!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ELVONIX")

                    Exit Sub

                End If


                ' The dialog starts with the password kept in ObjApp.INetPwd. On OK the entered
                ' value is stored back there, so the next ELVONIX action starts with it.
                Using lFrmPwd As New frmPwd

                lFrmPwd.MdiParent = Nothing

                lFrmPwd.Item = ObjApp.INetPwd

                lFrmPwd.AcceptButton = lFrmPwd.BtOk

                lFrmPwd.CancelButton = lFrmPwd.BtClose

                lFrmPwd.ShowDialog(Me)

                If lFrmPwd.DialogResult = Windows.Forms.DialogResult.OK Then

                    ObjApp.INetPwd = lFrmPwd.Item

                    ' An empty or whitespace-only password ends the action without a message.
                    If Trim(ObjApp.INetPwd) <> "" Then

                        Try

                            ' The cursor is reset both after the call and in Catch, because an
                            ' exception skips the reset that follows the call.
                            Cursor = Cursors.WaitCursor
                            lObjRet = lObjDbItem.ElvonixAddItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd)
                            Cursor = Cursors.Default

                            If lObjRet.BResult = True Then

                                ' The Elvonix flag is changed and saved only after the service call
                                ' succeeds, so a failed call leaves the stored flag unchanged.
                                lObjDbItem.Elvonix = CApp.YesNo.Yes

                                lObjDbItem.Save()

                                ' The list is reloaded so the row shows its new published status.
                                RefreshListV("", 0)

                            Else

                                lObjRet.MessageBox("Aktualizacja ELVONIX", MsgBoxStyle.Information)

                            End If


                        Catch lObjEx As Exception

                            Cursor = Cursors.Default

                            MsgBox("Błąd: " & lObjEx.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Aktualizacja ELVONIX")

                        End Try

                    End If

                End If

                End Using

            Case "DELETEFROMIKM"

                lObjDbItem = PVGetDbItem(ListV.SelectedItems(0).Tag)

                ' For a document that is not published this action does nothing and shows no
                ' message.
                If lObjDbItem.Elvonix = CApp.YesNo.Yes Then

                    Using lFrmPwd As New frmPwd

                    lFrmPwd.MdiParent = Nothing

                    lFrmPwd.Item = ObjApp.INetPwd

                    lFrmPwd.AcceptButton = lFrmPwd.BtOk

                    lFrmPwd.CancelButton = lFrmPwd.BtClose

                    lFrmPwd.ShowDialog(Me)

                    If lFrmPwd.DialogResult = Windows.Forms.DialogResult.OK Then

                        ObjApp.INetPwd = lFrmPwd.Item

                        If Trim(ObjApp.INetPwd) <> "" Then

                            Try

                                Cursor = Cursors.WaitCursor
                                lObjRet = lObjDbItem.ElvonixDelItem(ObjApp.LicenseOwner.INetKod, ObjApp.INetPwd)
                                Cursor = Cursors.Default

                                If lObjRet.BResult = True Then

                                    ' On success the flag goes back to No and is saved, which
                                    ' allows the DELETE button again.
                                    lObjDbItem.Elvonix = CApp.YesNo.No

                                    lObjDbItem.Save()

                                    RefreshListV("", 0)

                                Else

                                    lObjRet.MessageBox("Usuwanie dokumentu z ELVONIX", MsgBoxStyle.Information)

                                End If

                            Catch lObjEx As Exception

                                Cursor = Cursors.Default

                                MsgBox("Błąd: " & lObjEx.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Usuwanie dokumentu z ELVONIX")

                            End Try

                        End If

                    End If

                    End Using

                End If

            Case "CLOSE"

                Me.Close()

            ' Tags not handled above, and DELETE of unpublished documents, go to the base form's
            ' handler.
            Case Else

                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

    ''' <summary>
    ''' The NEW branch uses this to get the detail form for the document it has just built.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return New frmDokumentElvonix

    End Function

    ''' <summary>
    ''' The role value ties the form to the ELVONIX internet documents permission.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.InternetDokElvonix)

    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjRow As DataRow)

        ' Text comes from the Nazwa column, and the tag's Id is what PVGetDbItem later uses to
        ' reload the document.
        lObjListVItem.Text = lObjRow("Nazwa")

        lObjListVItem.Tag = New CTag(lObjRow("Id"))

        ' A value other than Yes or No adds no subitem, so the ELVONIX column stays empty.
        Select Case CType(lObjRow("Elvonix"), CApp.YesNo)
            Case CApp.YesNo.Yes
                lObjListVItem.SubItems.Add("Opublikowany w ELVONIX")
            Case CApp.YesNo.No
                lObjListVItem.SubItems.Add("")
        End Select

        ' Every row uses the first image of the list's image list.
        lObjListVItem.ImageIndex = 0

    End Sub

    Protected Overrides Sub PVBeforeFillListV()

        ' Newest documents by CrDateTime come first, and documents with the same time are ordered
        ' by name. The selected columns are the ones PVFillListVItem reads.
        SqlCommandText = "SELECT tbDokumentyElvonix.Id, tbDokumentyElvonix.Nazwa, tbDokumentyElvonix.Elvonix FROM tbDokumentyElvonix ORDER BY tbDokumentyElvonix.CrDateTime DESC, tbDokumentyElvonix.Nazwa"

    End Sub

End Class
