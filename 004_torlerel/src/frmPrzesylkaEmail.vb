''' <summary>
''' Edits an email shipment (CPrzesylkaEmail held in Item): subject, body, folder, three recipient
''' lists and file attachments, with a read-only view of any HTML body. PVFillForm copies the object
''' into the controls and PVFillObject copies subject, body and folder back, while recipients and
''' attachments are changed directly on Item's collections by PVButtonClick and by the handler for
''' the non-modal dictionary picker. After every change the lists are rebuilt from the collections
''' and PVKlawisze is called again to re-derive which commands are enabled, so the controls always
''' mirror Item. Once Wyslano is Yes, editing commands are disabled.
''' </summary>
Public NotInheritable Class frmPrzesylkaEmail

    Private WithEvents fPozycjeSlownikowEmail As frmPozycjeSlownikowEmail

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' Teksty
        Dim lObjCommand As New CSqlCommand
        ' Loads every stored text of type TrescEmail so each one becomes an entry in the body's
        ' insert-text menu.
        lObjCommand.Command = "SELECT Id, Nazwa"
        lObjCommand.From = "FROM tbTeksty"
        lObjCommand.WhereItems.Add("Typ = " & CTekst.eTypTekstu.TrescEmail)

        Dim lTable As DataTable
        lTable = MdlMain.ObjApp.Db.GetDataTable(lObjCommand)
        For Each lRow As DataRow In lTable.Rows
            ' The tag is "INSERTTEKST" followed by the row Id; PVButtonClick's Case Else
            ' recognises this prefix and parses the Id back out of it.
            PVAddToolStripDropDownItem(Me.CtxMnuStripTrescInsertTekst, CStr(lRow.Item("Nazwa")), "INSERTTEKST" & CStr(lRow.Item("Id")), "TEKST", Nothing)
        Next

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CPrzesylkaEmail = Me.Item

        ' Folder
        If Not IsNothing(lObjItem.Folder) Then
            ' Preselects the combo entry whose Id matches the shipment's folder; with no folder,
            ' nothing is preselected and validation keeps OK disabled until the user picks one.
            MdlMain.ObjApp.FillAnyCbo(Me.CboFolder, "SELECT Id, Nazwa FROM tbFolderyPrzesylekEmail ORDER BY Sort, Nazwa", New CListItem(lObjItem.Folder.Id), Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(Me.CboFolder, "SELECT Id, Nazwa FROM tbFolderyPrzesylekEmail ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ' Temat
        Me.TxtTemat.Text = lObjItem.Temat

        ' Treść
        Me.TxtTresc.Text = lObjItem.Tresc

        ' Treść html
        If lObjItem.TrescHtml <> "" Then
            Me.WBTresc.DocumentText = lObjItem.TrescHtml
        Else
            ' The HTML tab is removed rather than left blank when there is no HTML body.
            TabTresc.TabPages.Remove(TabTrescHtml)
        End If

        ' Adresaci
        FillListVAdresaci()

        ' Załączniki
        FillListVZalaczniki()

    End Sub

    ''' <summary>
    ''' Rebuilds all three recipient lists from Item.Adresaci, sorting each recipient into one list
    ''' by Typ. Passing a recipient reselects the row whose Index matches it after the rebuild.
    ''' </summary>
    Private Sub FillListVAdresaci(Optional ByVal lObjSelectedAdresat As CAdresatPrzesylkiEmail = Nothing)
        Dim FObjPrzesylkaEmail As CPrzesylkaEmail = Me.Item
        Dim FObjLVItem As ListViewItem = Nothing

        Me.ListVAdresaciDo.Items.Clear()
        Me.ListVAdresaciDw.Items.Clear()
        Me.ListVAdresaciUdw.Items.Clear()

        For Each lObjAdresat As CAdresatPrzesylkiEmail In FObjPrzesylkaEmail.Adresaci
            Select Case lObjAdresat.Typ
                Case CAdresatPrzesylkiEmail.eTyp.Do
                    FObjLVItem = Me.ListVAdresaciDo.Items.Add(lObjAdresat.Email)
                Case CAdresatPrzesylkiEmail.eTyp.Dw
                    FObjLVItem = Me.ListVAdresaciDw.Items.Add(lObjAdresat.Email)
                Case CAdresatPrzesylkiEmail.eTyp.Udw
                    FObjLVItem = Me.ListVAdresaciUdw.Items.Add(lObjAdresat.Email)
            End Select
            ' A recipient linked to a dictionary entry shows the entry's current name; otherwise
            ' it shows its own stored Nazwa.
            If IsNothing(lObjAdresat.PozycjaSlownika) Then
                FObjLVItem.SubItems.Add(lObjAdresat.Nazwa)
            Else
                FObjLVItem.SubItems.Add(lObjAdresat.PozycjaSlownika.Nazwa)
            End If
            FObjLVItem.ImageIndex = 0
            ' The recipient's Index travels in the tag so PVButtonClick can find the object again
            ' from the selected row.
            FObjLVItem.Tag = New CTag(lObjAdresat.Index)
            If Not IsNothing(lObjSelectedAdresat) Then
                If lObjSelectedAdresat.Index = lObjAdresat.Index Then
                    FObjLVItem.Selected = True
                    FObjLVItem.Focused = True
                End If
            End If
        Next
        ' Tab captions carry the counts, e.g. two primary recipients give "Do (2)".
        Me.TabAdresaciDo.Text = "Do (" & ListVAdresaciDo.Items.Count & ")"
        Me.TabAdresaciDw.Text = "Do wiadomości (" & ListVAdresaciDw.Items.Count & ")"
        Me.TabAdresaciUdw.Text = "Ukryte do wiadomości (" & ListVAdresaciUdw.Items.Count & ")"
    End Sub

    ''' <summary>
    ''' Rows are added in collection order, so a row's Index equals the attachment's position in
    ''' Zalaczniki, which PVButtonClick relies on.
    ''' </summary>
    Private Sub FillListVZalaczniki(Optional ByVal lSelectedIndex As Integer = -1)
        Dim FObjPrzesylkaEmail As CPrzesylkaEmail = Me.Item
        Dim FObjLVItem As ListViewItem = Nothing

        Me.ListVZalaczniki.Items.Clear()
        For Each lObjZalacznik As CZalacznikPrzesylkiEmail In FObjPrzesylkaEmail.Zalaczniki
            FObjLVItem = Me.ListVZalaczniki.Items.Add(lObjZalacznik.FileName)
            ' Size is shown in kilobytes: 2,560,000 bytes / 1024 = 2500, formatted with
            ' space-grouped digits.
            FObjLVItem.SubItems.Add(Format((lObjZalacznik.FileSize / 1024), "# ### ##0") & " KB")
            FObjLVItem.ImageIndex = 1
        Next
        ' The count check keeps the index in range, e.g. after deleting from three attachments the
        ' count is 2 and index 1 selects the last one.
        If lSelectedIndex > -1 AndAlso ListVZalaczniki.Items.Count >= lSelectedIndex + 1 Then
            Me.ListVZalaczniki.Items(lSelectedIndex).Selected = True
            Me.ListVZalaczniki.Items(lSelectedIndex).Focused = True
        End If
    End Sub

    ''' <summary>
    ''' Only folder, subject and plain body are written back here; recipients and attachments were
    ''' already changed in place on Item.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CPrzesylkaEmail = Me.Item

        ' The cast assumes a selected folder, which PVValidateForm requires before OK or Save can
        ' be enabled.
        lObjItem.Folder = New CFolderPrzesylekEmail(CType(Me.CboFolder.SelectedItem, CListItem).Id)
        lObjItem.Temat = Me.TxtTemat.Text
        lObjItem.Tresc = Me.TxtTresc.Text
    End Sub

    ''' <summary>
    ''' Recomputes every command's enabled state from Wyslano and the current selections; it is
    ''' called after every change that can affect them.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CPrzesylkaEmail = Me.Item

        Me.CtxMnuItemAdresaciDoAdd.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        ' Open and delete need exactly one selected row because PVButtonClick reads
        ' SelectedItems(0).
        Me.CtxMnuItemAdresaciDoOpen.Enabled = (Me.ListVAdresaciDo.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)
        Me.CtxMnuItemAdresaciDoDelete.Enabled = (Me.ListVAdresaciDo.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)

        Me.CtxMnuItemAdresaciDwAdd.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        Me.CtxMnuItemAdresaciDwOpen.Enabled = (Me.ListVAdresaciDw.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)
        Me.CtxMnuItemAdresaciDwDelete.Enabled = (Me.ListVAdresaciDw.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)

        Me.CtxMnuItemAdresaciUdwAdd.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        Me.CtxMnuItemAdresaciUdwOpen.Enabled = (Me.ListVAdresaciUdw.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)
        Me.CtxMnuItemAdresaciUdwDelete.Enabled = (Me.ListVAdresaciUdw.SelectedItems.Count = 1) And (lObjItem.Wyslano = CApp.YesNo.No)

        Me.CtxMnuItemZalacznikiAdd.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        ' Opening and renaming an attachment depend only on the selection, so they stay available
        ' after the shipment is sent.
        Me.CtxMnuItemZalacznikiOpen.Enabled = (Me.ListVZalaczniki.SelectedItems.Count = 1)
        Me.CtxMnuItemZalacznikiRename.Enabled = (Me.ListVZalaczniki.SelectedItems.Count = 1)
        Me.CtxMnuItemZalacznikiDelete.Enabled = (lObjItem.Wyslano = CApp.YesNo.No) And (Me.ListVZalaczniki.SelectedItems.Count = 1)

        Me.CboFolder.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        Me.TxtTemat.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)
        Me.TxtTresc.Enabled = (lObjItem.Wyslano = CApp.YesNo.No)

        Dim lValidResult As Boolean
        lValidResult = PVValidateForm().BResult
        ' OK and Save follow validation, so they react as soon as any required field changes.
        Me.BtOk.Enabled = lValidResult
        Me.BtSave.Enabled = lValidResult

    End Sub

    ''' <summary>
    ''' At least one primary (Do) recipient, a folder and a non-blank subject and body are required;
    ''' the other two recipient lists may be empty. Whitespace-only text fails because of Trim.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        Dim lObjItem As CPrzesylkaEmail = Me.Item

        If ListVAdresaciDo.Items.Count = 0 Then
            BResult = False
        End If
        If IsNothing(Me.CboFolder.SelectedItem) Then
            BResult = False
        End If
        If Trim(Me.TxtTemat.Text) = "" Then
            BResult = False
        End If
        If Trim(Me.TxtTresc.Text) = "" Then
            BResult = False
        End If

        Return New CRet(BResult)

    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim FObJPrzesylkaEmail As CPrzesylkaEmail = Me.Item

        Select Case lStrTag

            Case "ADRESATDOADD", "ADRESATDWADD", "ADRESATUDWADD"
                ' Assigning to the WithEvents field hooks PVFormEvent; the picker is shown
                ' non-modally, so the recipient is actually added later in
                ' fPozycjeSlownikowEmail_PVFormEvent.
                fPozycjeSlownikowEmail = MdlMain.ObjApp.fPozycjeSlownikaEmail
                fPozycjeSlownikowEmail.Show()
                fPozycjeSlownikowEmail.Focus()

            Case "ADRESATDOOPEN", "ADRESATDWOPEN", "ADRESATUDWOPEN", "ADRESATDELETE", "ADRESATDODELETE", "ADRESATDWDELETE", "ADRESATUDWDELETE"
                Dim lObjAdresat As CAdresatPrzesylkiEmail = Nothing
                ' The list to read is chosen by the visible tab, and the row's CTag Index is
                ' passed to Adresaci to get the recipient object.
                If Me.TabAdresaci.SelectedTab Is Me.TabAdresaciDo Then
                    lObjAdresat = FObJPrzesylkaEmail.Adresaci(CType(Me.ListVAdresaciDo.SelectedItems(0).Tag, CTag).Id)
                ElseIf Me.TabAdresaci.SelectedTab Is Me.TabAdresaciDw Then
                    lObjAdresat = FObJPrzesylkaEmail.Adresaci(CType(Me.ListVAdresaciDw.SelectedItems(0).Tag, CTag).Id)
                ElseIf Me.TabAdresaci.SelectedTab Is Me.TabAdresaciUdw Then
                    lObjAdresat = FObJPrzesylkaEmail.Adresaci(CType(Me.ListVAdresaciUdw.SelectedItems(0).Tag, CTag).Id)
                End If
                Select Case lStrTag
                    Case "ADRESATDOOPEN", "ADRESATDWOPEN", "ADRESATUDWOPEN"
                        Dim lStrEmail As String = lObjAdresat.Email
                        ' InputBox returns an empty string on Cancel, so Cancel or a blank answer
                        ' leaves the address unchanged.
                        lStrEmail = InputBox("Podaj adres e-mail", "Adres e-mail", lStrEmail)
                        If Trim(lStrEmail) <> "" Then
                            lObjAdresat.Email = Trim(lStrEmail)
                            FillListVAdresaci()
                            PVKlawisze()
                        End If
                    Case "ADRESATDODELETE", "ADRESATDWDELETE", "ADRESATUDWDELETE"
                        FObJPrzesylkaEmail.Adresaci.Remove(lObjAdresat)
                        FillListVAdresaci()
                        PVKlawisze()
                End Select

            Case "ZALACZNIKADD"
                Dim lFD As New OpenFileDialog
                Dim lObjRet As New CRet

                lFD.CheckFileExists = True
                lFD.Multiselect = False
                lFD.Filter = "Pliki pdf (*.pdf)|*.pdf|Wszystkie pliki (*.*)|*.*"
                If (lFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    Dim lObjFileTools As New CFileTools
                    Dim lData() As Byte = Nothing
                    lObjRet = lObjFileTools.ReadFromFile(lFD.FileName, lData)
                    If lObjRet.BResult Then
                        ' The attachment is named with the file name without its folder and keeps
                        ' the read bytes; the new item is last, so Count - 1 selects it.
                        Dim lObjZalacznik As New CZalacznikPrzesylkiEmail(FObJPrzesylkaEmail)
                        lObjZalacznik.FileName = My.Computer.FileSystem.GetName(lFD.FileName)
                        lObjZalacznik.BinaryData = lData
                        FObJPrzesylkaEmail.Zalaczniki.Add(lObjZalacznik)
                        FillListVZalaczniki(FObJPrzesylkaEmail.Zalaczniki.Count - 1)
                        PVKlawisze()
                    Else
                        ' A failed read shows the message carried in the CRet from ReadFromFile.
                        lObjRet.MessageBox("Dodawanie załącznika", MsgBoxStyle.Information)
                    End If
                End If
                PVKlawisze()

            Case "ZALACZNIKOPEN"
                Dim lObjFile As CTempFile = Nothing
                Dim lObjRet As New CRet
                Dim lObjZalacznik As CZalacznikPrzesylkiEmail = FObJPrzesylkaEmail.Zalaczniki(Me.ListVZalaczniki.SelectedItems(0).Index)
                If lObjZalacznik.FileName <> "" Then
                    ' The bytes are written to a temporary file with the original extension so
                    ' Process.Start opens it with the program associated with that extension.
                    lObjFile = New CTempFile(lObjZalacznik.BinaryData, IO.Path.GetExtension(lObjZalacznik.FileName))
                    Try
                        System.Diagnostics.Process.Start(lObjFile.TempPathAndFileName)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Podgląd załącznika")
                    End Try
                End If

            Case "ZALACZNIKRENAME"
                Dim lObjZalacznik As CZalacznikPrzesylkiEmail = FObJPrzesylkaEmail.Zalaczniki(Me.ListVZalaczniki.SelectedItems(0).Index)
                If Not IsNothing(lObjZalacznik) Then
                    Dim lFileName As String = InputBox("Podaj nową nazwę załacznika.", "Zmiana nazwy załącznika", lObjZalacznik.FileName)
                    ' Cancel returns an empty string, which goes through the same
                    ' CApp.ValidFileName check as any other answer.
                    If CApp.ValidFileName(lFileName) Then
                        lObjZalacznik.FileName = lFileName
                        FillListVZalaczniki()
                        PVKlawisze()
                    Else
                        MsgBox("Zła nazwa pliku.", MsgBoxStyle.Exclamation, "Zmiana nazwy")
                    End If
                End If

            Case "ZALACZNIKDELETE"
                FObJPrzesylkaEmail.Zalaczniki.Remove(FObJPrzesylkaEmail.Zalaczniki(Me.ListVZalaczniki.SelectedItems(0).Index))
                ' After a delete the selection moves to the last remaining attachment; with none
                ' left, -1 selects nothing.
                FillListVZalaczniki(FObJPrzesylkaEmail.Zalaczniki.Count - 1)
                PVKlawisze()

            Case "TRESCPASTE"
                Me.TxtTresc.Paste()

            Case "TRESCCOPY"
                Me.TxtTresc.Copy()

            Case "TRESCCUT"
                Me.TxtTresc.Cut()

            Case Else
                ' Wstawianie tekstu
                If Strings.Left(lStrTag, Len("INSERTTEKST")) = "INSERTTEKST" Then
                    Try
                        Dim lObjTekst As New CTekst(MdlMain.ObjApp.Db)
                        Dim lStrTekstAsString As String
                        ' The Id is the text after the 11-character prefix, e.g. "INSERTTEKST17"
                        ' gives 17.
                        Dim lId As Integer = lStrTag.Substring(Len("INSERTTEKST"))
                        lObjTekst.Fill(lId)
                        lStrTekstAsString = lObjTekst.TrescAsString
                        Dim lSelStart As Integer = Me.TxtTresc.SelectionStart
                        ' Replaces the current selection with the text: body "abcdef" with
                        ' selection start 2 and length 2 and text "XY" becomes "abXYef", and the
                        ' caret then moves to 4.
                        Me.TxtTresc.Text = Me.TxtTresc.Text.Substring(0, Me.TxtTresc.SelectionStart) &
                                           lStrTekstAsString &
                                           Me.TxtTresc.Text.Substring(Me.TxtTresc.SelectionStart + Me.TxtTresc.SelectionLength)
                        Me.TxtTresc.SelectionStart = lSelStart + Len(lStrTekstAsString)
                    Catch ex As Exception
                    End Try
                End If
                ' Every other tag, including insert-text tags, is also handed to the base class.
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return New CRet

    End Function

    Private Sub frmPrzesylkaEmail_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clearing the WithEvents field detaches the handler, so events from the picker no longer
        ' reach this closed form.
        fPozycjeSlownikowEmail = Nothing
    End Sub

    ''' <summary>
    ''' On OK, closes the picker and adds its chosen entry as a recipient; on Close, just forgets
    ''' the picker.
    ''' </summary>
    Private Sub fPozycjeSlownikowEmail_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikowEmail.PVFormEvent
        Dim lObjPrzesylka As CPrzesylkaEmail = Me.Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If Not IsNothing(fPozycjeSlownikowEmail) Then
                    fPozycjeSlownikowEmail.Close()
                    fPozycjeSlownikowEmail = Nothing
                End If
                Dim lObjPozycjaSlownika As CPozycjaSlownika = e.Item
                ' Entries without an email address are refused with a message instead of adding an
                ' empty recipient.
                If Trim(lObjPozycjaSlownika.Email) <> "" Then
                    Dim lObjAdresat As New CAdresatPrzesylkiEmail(lObjPrzesylka)
                    lObjAdresat.PozycjaSlownika = lObjPozycjaSlownika
                    lObjAdresat.Nazwa = lObjPozycjaSlownika.Nazwa
                    lObjAdresat.Email = lObjPozycjaSlownika.Email
                    ' The recipient type comes from the tab selected when the picker reports OK,
                    ' not from the tab selected when the add command was chosen.
                    If Me.TabAdresaci.SelectedTab Is Me.TabAdresaciDo Then
                        lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Do
                    ElseIf Me.TabAdresaci.SelectedTab Is Me.TabAdresaciDw Then
                        lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Dw
                    ElseIf Me.TabAdresaci.SelectedTab Is Me.TabAdresaciUdw Then
                        lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Udw
                    End If
                    lObjPrzesylka.Adresaci.Add(lObjAdresat)
                    ' Passing the new recipient reselects it after the lists are rebuilt.
                    FillListVAdresaci(lObjAdresat)
                    PVKlawisze()
                Else
                    MsgBox(lObjPozycjaSlownika.Nazwa & " nie posiada adresu e-mail!", MsgBoxStyle.Information, "")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikowEmail = Nothing
        End Select
        PVKlawisze()
    End Sub

    Private Sub ListVAdresaciDo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVAdresaciDo.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVAdresaciDw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVAdresaciDw.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVAdresaciUdw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVAdresaciUdw.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVZalaczniki_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVZalaczniki.DoubleClick
        If Me.ListVZalaczniki.SelectedItems.Count = 1 Then
            ' Routes the double-click through the Open menu item so opening is handled in one
            ' place in PVButtonClick.
            Me.CtxMnuItemZalacznikiOpen.PerformClick()
        End If
    End Sub

    Private Sub ListVZalaczniki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVZalaczniki.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub WBTresc_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WBTresc.Navigating
        ' Setting DocumentText loads about:blank, which has no host and is allowed; links to real
        ' hosts are cancelled so the preview never leaves the stored HTML.
        If e.Url.Host <> "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub WBTresc_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WBTresc.NewWindow
        ' Blocks any attempt by the HTML body to open a new browser window.
        e.Cancel = True
    End Sub

End Class
