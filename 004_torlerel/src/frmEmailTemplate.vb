''' <summary>
''' Edits an e-mail template held in the base class's Item as a CEmailTemplate: sender, subject,
''' body, attachments and recipients. PVFillForm copies the item into the controls, and PVFillObject
''' copies the three text fields back. PVValidateForm decides, through PVKlawisze, whether OK and
''' Save are enabled. PVButtonClick dispatches tag strings from toolbar and menu items. Load fills
''' the body's insert menus with stored texts and optional placeholders. Recipients are picked in a
''' separate frmPozycjeSlownikow form whose PVFormEvent adds them, and attachments and recipients
''' are changed on the item directly.
''' </summary>
Public NotInheritable Class frmEmailTemplate
    Inherits frmBaseItem

    ''' <summary>
    ''' Entries for the insert-variable menu are added only in Load, so this must be set before the
    ''' form loads for them to appear; PVKlawisze also uses it to show or hide that menu.
    ''' </summary>
    Public BAllowInsertVar As Boolean = False

    ''' <summary>
    ''' Declared WithEvents so fPozycjeSlownikow_PVFormEvent receives the picker's events; it holds
    ''' at most one picker and is reset to Nothing when the picker reports OK or close.
    ''' </summary>
    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow

    Private Sub frmEmailTemplate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lCObjCommand As New CSqlCommand
        Dim lDataTable As DataTable
        Dim lDataRow As DataRow

        'wypełnij tekstami
        lCObjCommand.Command = "SELECT Id, Nazwa"
        lCObjCommand.From = "FROM tbTeksty"
        ' Only texts whose Typ equals the e-mail body enum value are offered; the enum is
        ' concatenated into the filter as its numeric value.
        lCObjCommand.WhereItems.Add("Typ = " & CTekst.eTypTekstu.TrescEmail)
        lDataTable = ObjApp.Db.GetDataTable(lCObjCommand)
        For Each lDataRow In lDataTable.Rows
            ' Each text becomes a menu item tagged "INSERTTEKST" plus its Id, e.g. Id 7 gives
            ' "INSERTTEKST7", which the Case Else branch of PVButtonClick parses back to load that
            ' text.
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertTekst, lDataRow.Item("Nazwa"), "INSERTTEKST" & lDataRow.Item("Id"), "TEKST", Nothing)
        Next
        If BAllowInsertVar Then
            ' Each tag is "INSERTVAR_" followed by a CLokal member path; PVButtonClick strips the
            ' prefix and writes the path into the body as a placeholder such as
            ' "<%CLokal.NrLokalu%>".
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Nazwa właściciela", "INSERTVAR_CLokal.WlascicielNazwa", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Adres właściciela (ulica)", "INSERTVAR_CLokal.WlascicielUlica", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Adres właściciela (kod i poczta)", "INSERTVAR_CLokal.WlascicielPoczta", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Typ lokalu", "INSERTVAR_CLokal.TypLokalu", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Nr lokalu", "INSERTVAR_CLokal.NrLokalu", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Adres lokalu", "INSERTVAR_CLokal.Adres", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Kod domofonu", "INSERTVAR_CLokal.KodDomofonu", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Kod bramy", "INSERTVAR_CLokal.KodBramy", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Powierzchnia", "INSERTVAR_CLokal.Powierzchnia", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Powierzchnia dod.", "INSERTVAR_CLokal.PowierzchniaDod", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Powierzchnia dod 2", "INSERTVAR_CLokal.PowierzchniaDod2", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Udział", "INSERTVAR_CLokal.Udzial", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Ilość osób", "INSERTVAR_CLokal.IloscOsob", "VAR", Nothing)
            PVAddToolStripDropDownItem(CtxMnuStripTrescInsertVar, "Wartość naliczenia", "INSERTVAR_CLokal.WrNaliczeniaBrutto", "VAR", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilding both lists here also runs PVKlawisze, so button states match the loaded item.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lCItem As CEmailTemplate = Item

        TxtFrom.Text = lCItem.From
        TxtSubject.Text = lCItem.Subject
        TxtBody.Text = lCItem.Body
        FillListVAttachments()
        FillListVRecipients()
    End Sub
    ''' <summary>
    ''' Only the three text fields are written back, because attachments and recipients are already
    ''' added to and removed from the item directly.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lCItem As CEmailTemplate = Item

        lCItem.From = TxtFrom.Text
        lCItem.Subject = TxtSubject.Text
        lCItem.Body = TxtBody.Text
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lCItem As CEmailTemplate = Item
        Dim lBHaveItemsToList As Boolean


        ' Enabled only for exactly one selected recipient, matching the check in the
        ' RECIPIENTDELETE branch.
        TSAdresaciDelete.Enabled = ListVRecipients.SelectedItems.Count = 1
        CtxMnuStripTrescInsertVar.Visible = BAllowInsertVar
        ' OK and Save share the validation result, so any change that can affect validity has to
        ' be followed by a PVKlawisze call to refresh them.
        lBHaveItemsToList = PVValidateForm.BResult
        BtOk.Enabled = lBHaveItemsToList
        BtSave.Enabled = lBHaveItemsToList
    End Sub
    Protected Overrides Sub PVOnBaseMnuOpening(sender As Object, e As EventArgs)
        MyBase.PVOnBaseMnuOpening(sender, e)
        CtxMnuStripTrescCopy.Enabled = TxtBody.SelectedText <> ""
        ' Paste is offered only when the clipboard holds data in text format.
        CtxMnuStripTrescPaste.Enabled = Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)
        CtxMnuStripTrescCut.Enabled = TxtBody.SelectedText <> ""
    End Sub
    ''' <summary>
    ''' Reads the text boxes rather than the item, so it reflects unsaved edits; From, Subject and
    ''' Body must be non-blank after trimming and at least one recipient must exist, while
    ''' attachments are optional.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True
        Dim lCItem As CEmailTemplate = Item

        If Trim(TxtFrom.Text) = "" Then lBResult = False
        If Trim(TxtSubject.Text) = "" Then lBResult = False
        If Trim(TxtBody.Text) = "" Then lBResult = False
        If lCItem.Recipients.Count = 0 Then lBResult = False
        Return New CRet(lBResult)
    End Function
    ''' <summary>
    ''' The list is rebuilt from scratch, and each entry's text is the attachment's FileName, which
    ''' ATTACHMENTDELETE later passes to RemoveAttachment to find it again.
    ''' </summary>
    Private Sub FillListVAttachments()
        Dim lCItem As CEmailTemplate = Item
        Dim lCAttachment As CEmailAttachment
        Dim lListVItem As ListViewItem = Nothing

        ListVAttachments.Items.Clear()

        For Each lCAttachment In lCItem.Attachments
            lListVItem = ListVAttachments.Items.Add(lCAttachment.FileName)
            lListVItem.ImageIndex = 1
        Next
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Tag keeps the recipient object so RECIPIENTDELETE can hand the same instance to
    ''' RemoveRecipient; the tab caption shows the count, e.g. "Adresaci (3)".
    ''' </summary>
    Private Sub FillListVRecipients()
        Dim lCItem As CEmailTemplate = Item
        Dim lCRecipient As CEmailRecipient = Nothing
        Dim lListVItem As ListViewItem = Nothing

        ListVRecipients.Items.Clear()

        For Each lCRecipient In lCItem.Recipients
            lListVItem = ListVRecipients.Items.Add(lCRecipient.Nazwa)
            lListVItem.SubItems.Add(lCRecipient.AdresEmail)
            lListVItem.Tag = lCRecipient
            lListVItem.ImageIndex = 0
        Next
        TabRecipients.Text = "Adresaci (" & lCItem.Recipients.Count & ")"
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lCItem As CEmailTemplate = Item
        Dim lCRet As New CRet

        Select Case lStrTag
            Case "ATTACHMENTADD"
                Dim lFileDialog As New OpenFileDialog()
                lFileDialog.CheckFileExists = True
                ' Exceptions from AddAttachment are shown in a message box instead of propagating,
                ' and a failed CRet is shown through its own MessageBox.
                If lFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Try
                        lCRet = lCItem.AddAttachment(lFileDialog.FileName)
                        If lCRet.BResult Then
                            FillListVAttachments()
                        Else
                            lCRet.MessageBox("Dodawanie załącznika", MsgBoxStyle.Information)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Information, "Dodawanie załącznika")
                    End Try
                End If
            Case "ATTACHMENTDELETE"
                If ListVAttachments.SelectedItems.Count = 1 Then
                    lCRet = lCItem.RemoveAttachment(ListVAttachments.SelectedItems(0).Text)
                    If lCRet.BResult Then
                        FillListVAttachments()
                    Else
                        lCRet.MessageBox("Usuwanie załącznika", MsgBoxStyle.Information)
                    End If
                End If
            Case "RECIPIENTNEW"
                ' The user needs the Slowniki security role before the picker is opened.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień do słowników właścicieli.", MsgBoxStyle.OkOnly)
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' Any earlier picker is disposed so only one stays bound to the WithEvents
                    ' field; the new one is shown modelessly and its result arrives later through
                    ' PVFormEvent.
                    If Not IsNothing(fPozycjeSlownikow) Then fPozycjeSlownikow.Dispose()
                    fPozycjeSlownikow = New frmPozycjeSlownikow
                    fPozycjeSlownikow.TypSlownika = CSlownik.eTypSlownika.Wlasciciele
                    fPozycjeSlownikow.PVFillForm()
                    fPozycjeSlownikow.Show()
                    fPozycjeSlownikow.PVSetFocus()
                    Cursor.Current = Cursors.Default
                End If
            Case "RECIPIENTDELETE"
                If ListVRecipients.SelectedItems.Count = 1 Then
                    Dim lCRecipient As CEmailRecipient = ListVRecipients.SelectedItems(0).Tag
                    If MsgBox("Usunąć z listy adresatów " & lCRecipient.Nazwa & " (" & lCRecipient.AdresEmail & ")?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        lCRet = lCItem.RemoveRecipient(lCRecipient)
                        If lCRet.BResult Then
                            FillListVRecipients()
                        Else
                            lCRet.MessageBox("Usuwanie adresata", MsgBoxStyle.Information)
                        End If
                    End If
                End If
            Case "TRESCPASTE"
                TxtBody.Paste()
            Case "TRESCCOPY"
                TxtBody.Copy()
            Case "TRESCCUT"
                TxtBody.Cut()

            Case Else
                ' Tag is matched by prefix, and the rest is parsed with CInt as the text Id.
                If Strings.Left(lStrTag, Len("INSERTTEKST")) = "INSERTTEKST" Then
                    Try
                        Dim lCTekst As CTekst = New CTekst(ObjApp.Db)
                        lCTekst.Fill(CInt(lStrTag.Substring(Len("INSERTTEKST"))))
                        Dim lTStr As String = lCTekst.TrescAsString
                        Dim lPos As Integer = TxtBody.SelectionStart
                        ' Replaces the current selection, or inserts at the caret when the length
                        ' is 0; e.g. body "Hello world" with start 6 and length 5, inserting "X",
                        ' gives "Hello X". Setting Text moves the caret, so the next line restores
                        ' it right after the inserted text using the position saved above.
                        TxtBody.Text = TxtBody.Text.Substring(0, TxtBody.SelectionStart) & lTStr & TxtBody.Text.Substring(TxtBody.SelectionStart + TxtBody.SelectionLength)
                        TxtBody.SelectionStart = lPos + Len(lTStr)
                    Catch ex As Exception

                    End Try
                ElseIf Strings.Left(lStrTag, Len("INSERTVAR_")) = "INSERTVAR_" Then
                    Try
                        Dim lStr As String = lStrTag.Substring(Len("INSERTVAR_"))
                        Dim lPos As Integer = TxtBody.SelectionStart
                        TxtBody.Text = TxtBody.Text.Substring(0, TxtBody.SelectionStart) & "<%" & lStr & "%>" & TxtBody.Text.Substring(TxtBody.SelectionStart + TxtBody.SelectionLength)
                        ' The caret moves past the path plus the four delimiter characters; e.g.
                        ' "CLokal.Udzial" (13 characters) inserted at position 10 leaves the caret
                        ' at 27.
                        TxtBody.SelectionStart = lPos + Len(lStr) + Len("<%%>")

                    Catch ex As Exception

                    End Try
                End If

                ' Every tag not matched above, including both insert tags, is also passed to the
                ' base handler.
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub
    Private Sub BtSend_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' The picker is closed on OK, and the branch depends on the runtime type name of e.Item: a
    ''' single dictionary entry or a whole dictionary.
    ''' </summary>
    Private Sub fPozycjeSlownikow_PVFormEvent(sender As Object, e As CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
        Dim lCItem As CEmailTemplate = Item
        Dim lCRet As New CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If Not IsNothing(fPozycjeSlownikow) Then
                    fPozycjeSlownikow.Close()
                    fPozycjeSlownikow = Nothing
                End If
                Select Case TypeName(e.Item)
                    Case "CPozycjaSlownika"
                        Dim lCPozycja As CPozycjaSlownika = e.Item
                        ' A single entry becomes a recipient only with a non-blank e-mail and
                        ' EmailSendOplaty set to Yes; otherwise the message says which of the two
                        ' conditions stopped it.
                        If Trim(lCPozycja.Email) <> "" And lCPozycja.EmailSendOplaty = CApp.YesNo.Yes Then
                            Dim lCRecipient As New CEmailRecipient
                            lCRecipient.AdresEmail = lCPozycja.Email
                            lCRecipient.Nazwa = lCPozycja.Nazwa
                            lCRet = lCItem.AddRecipient(lCRecipient)
                            If lCRet.BResult Then
                                FillListVRecipients()
                            Else
                                lCRet.MessageBox("Nowy adresat", MsgBoxStyle.Information)
                            End If
                        Else
                            If Trim(lCPozycja.Email) = "" Then
                                MsgBox(lCPozycja.Nazwa & " nie posiada adresu e-mail!", MsgBoxStyle.Information, "Nowy adresat")
                            ElseIf lCPozycja.EmailSendOplaty = CApp.YesNo.No Then
                                MsgBox(lCPozycja.Nazwa & " nie życzy sobie wysyłania korespondencji e-mail!", MsgBoxStyle.Information, "Nowy adresat")
                            End If
                        End If
                    Case "CSlownik"
                        Dim lCSlownik As CSlownik = e.Item
                        ' For a whole dictionary each row that meets the same two conditions is
                        ' added, and the list is rebuilt once after the loop.
                        For Each lDataRow As DataRow In lCSlownik.GetPozycjeSlownika().Rows
                            If (Trim(lDataRow("Email")) <> "" And lDataRow("EmailSendOplaty") = CApp.YesNo.Yes) Then
                                Dim lCRecipient As New CEmailRecipient
                                lCRecipient.AdresEmail = lDataRow("Email")
                                lCRecipient.Nazwa = lDataRow("Nazwa")
                                lCRet = lCItem.AddRecipient(lCRecipient)
                            End If
                        Next
                        FillListVRecipients()
                End Select
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field after a close without OK makes the next RECIPIENTNEW create a
                ' fresh picker.
                fPozycjeSlownikow = Nothing
        End Select
        ' Runs on every event because the recipient count feeds the validation behind OK and Save.
        PVKlawisze()
    End Sub
    Private Sub CtxMnuStripListVAttachments_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CtxMnuStripListVAttachments.Opening
        ' Delete is offered only for exactly one selected attachment, matching the check in
        ' ATTACHMENTDELETE.
        TSMnuItemAttachmentsDelete.Enabled = ListVAttachments.SelectedItems.Count = 1
    End Sub
    Private Sub ListVAttachments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVAttachments.SelectedIndexChanged
        ' A selection change refreshes button states through PVKlawisze.
        PVKlawisze()
    End Sub
    Private Sub ListVRecipients_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVRecipients.SelectedIndexChanged
        ' A recipient selection change refreshes the delete button, which needs exactly one
        ' selected row.
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Forwards the clicked button's Tag to PVButtonClick, so each button's Tag must be one of the
    ''' tag strings handled there.
    ''' </summary>
    Private Sub TSAdresaci_Click(sender As Object, e As EventArgs)
        Dim lToolStripButton As ToolStripButton = sender
        PVButtonClick(lToolStripButton.Tag)
    End Sub
    ''' <summary>
    ''' Forwards the clicked menu item's Tag to PVButtonClick in the same way as the toolbar
    ''' buttons.
    ''' </summary>
    Private Sub TSMnuItemAttachments_Click(sender As Object, e As EventArgs)
        Dim lToolStripMenuItem As ToolStripMenuItem = sender
        PVButtonClick(lToolStripMenuItem.Tag)
    End Sub
End Class
