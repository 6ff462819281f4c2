''' <summary>
''' Lets the user edit and send an email held as a CEmailMessage in the inherited Item. PVFillForm
''' copies the message into the text boxes, and PVFillObject copies the edited From, To, CC, Subject
''' and Body back. PVKlawisze sets button captions and enables OK, Save and Send from
''' PVValidateForm. PVButtonClick routes button tags: it adds or removes attachments, sends the
''' message, or opens an address-book picker. Each picker is kept in a WithEvents field, and its OK
''' event writes the chosen address into To or CC before the field is cleared.
''' </summary>
Public NotInheritable Class frmEmail
    Inherits frmBaseItem

    ''' <summary>
    ''' Picker opened by the BTCC tag; while this field holds it, its PVFormEvent reaches
    ''' fPozycjeSlownikaCC_PVFormEvent.
    ''' </summary>
    Private WithEvents fPozycjeSlownikaCC As frmPozycjeSlownika
    ''' <summary>
    ''' Picker opened by the BTTO tag; its events fill TxtTo.
    ''' </summary>
    Private WithEvents fPozycjeSlownikaTo As frmPozycjeSlownikowEmail

    Protected Overrides Sub PVFillForm()
        Dim LItem As CEmailMessage
        Dim Iatt As System.Net.Mail.Attachment

        LItem = Me.Item

        Me.TxtFrom.Text = LItem.From
        Me.TxtTo.Text = LItem.To
        Me.TxtCC.Text = LItem.CC
        ' BCC comes from the current user's settings, not from the message, and PVFillObject does
        ' not copy it back.
        Me.TxtBCC.Text = ObjApp.CurrentUser.SmtpBCCEmail
        Me.TxtSubject.Text = LItem.Subject
        Me.TxtBody.Text = LItem.Body

        ' Attachment names are joined with a trailing space, so attachments "a.pdf" and "b.txt"
        ' show as "a.pdf b.txt ".
        Me.TxtAttachment.Text = ""
        If LItem.Attachments.Count > 0 Then
            For Each Iatt In LItem.Attachments
                Me.TxtAttachment.Text = Me.TxtAttachment.Text & Iatt.Name & " "
            Next
        End If

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LItem As CEmailMessage

        LItem = Me.Item
        LItem.From = Me.TxtFrom.Text
        LItem.To = Me.TxtTo.Text
        LItem.CC = Me.TxtCC.Text
        LItem.Subject = Me.TxtSubject.Text
        LItem.Body = Me.TxtBody.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LItem As CEmailMessage
        Dim LFValid As Boolean

        LItem = Me.Item
        Me.BtFrom.Enabled = False
        ' TxtTo cannot be typed into, so its value comes from the item or from the BTTO picker.
        Me.TxtTo.Enabled = False
        If LItem.Attachments.Count > 0 Then
            Me.BtAttachment.Text = "Usuń"
        Else
            Me.BtAttachment.Text = "Dodaj ..."
        End If
        ' OK, Save and Send stay disabled until From, To, Subject and Body are all non-blank.
        LFValid = Me.PVValidateForm.BResult

        Me.BtOk.Enabled = LFValid
        Me.BtSave.Enabled = LFValid
        Me.BtSend.Enabled = LFValid

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim LLResult As Boolean

        LLResult = True
        ' Trim makes a field of only spaces count as empty; UCase does not change whether it is
        ' empty.
        If UCase(Trim(Me.TxtFrom.Text)) = "" Then LLResult = False
        If UCase(Trim(Me.TxtTo.Text)) = "" Then LLResult = False
        If UCase(Trim(Me.TxtSubject.Text)) = "" Then LLResult = False
        If UCase(Trim(Me.TxtBody.Text)) = "" Then LLResult = False

        PVValidateForm = New CRet(LLResult)

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim LItem As CEmailMessage
        Dim LStream As IO.Stream
        Dim LRet As New CRet
        Dim LOpenFileDialog As OpenFileDialog
        Dim Odp As MsgBoxResult
        Dim Iatt As System.Net.Mail.Attachment

        LItem = Me.Item

        ' Tags are matched after trimming and upper-casing, so " btSend" selects BTSEND.
        Select Case Trim(UCase(lStrTag))
            Case "BTCC"
                Dim LSlownik As CSlownik
                Dim LFUstawienia As Boolean
                LSlownik = ObjApp.Slowniki().GetByTyp(CSlownik.eTypSlownika.KsiazkaAdresowa)
                ' If there is no address-book dictionary, BTCC does nothing.
                LFUstawienia = Not IsNothing(LSlownik)
                If LFUstawienia Then
                    fPozycjeSlownikaCC = ObjApp.fPozycjeSlownika(LSlownik)
                    fPozycjeSlownikaCC.Show()
                End If
            Case "BTATTACHMENT"
                LOpenFileDialog = New OpenFileDialog
                ' The button toggles. When attachments exist, it disposes and removes all of them;
                ' otherwise it offers a file to add.
                If LItem.Attachments.Count > 0 Then
                    For Each Iatt In LItem.Attachments
                        Iatt.Dispose()
                    Next
                    LItem.Attachments.Clear()
                Else
                    LOpenFileDialog.CheckFileExists = True
                    If LOpenFileDialog.ShowDialog() = DialogResult.OK Then
                        Try
                            LStream = LOpenFileDialog.OpenFile
                            ' The attachment is named with the bare file name and reads from the
                            ' stream the dialog opened.
                            LRet = LItem.AddAttachment(My.Computer.FileSystem.GetName(LOpenFileDialog.FileName), LStream)
                        Catch ex As Exception
                            ' A failure to open or add the file is only reported, and the message
                            ' keeps no new attachment.
                            MsgBox(ex.Message, MsgBoxStyle.Information, "Dodawanie załącznika")
                        End Try
                    End If
                End If
                ' The displayed attachment list is refreshed after either branch.
                If LItem.Attachments.Count > 0 Then
                    For Each Iatt In LItem.Attachments
                        Me.TxtAttachment.Text = Me.TxtAttachment.Text & Iatt.Name & " "
                    Next
                Else
                    Me.TxtAttachment.Text = ""
                End If
                ' Re-running PVKlawisze switches the button caption between "Usuń" and "Dodaj ..."
                ' to match the new attachment count.
                Me.PVKlawisze()
            Case "BTSEND"
                Odp = MsgBox("Wysłać wiadomość do " & Me.TxtTo.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wiadomość e-mail")
                If Odp = MsgBoxResult.Yes Then
                    ' Form fields are copied into the item first, so unsaved edits are the ones
                    ' sent.
                    Me.PVFillObject()
                    Cursor.Current = Cursors.WaitCursor
                    LRet = ObjApp.SendEmailMessage(LItem)
                    Cursor.Current = Cursors.Default
                    If LRet.BResult = True Then
                        MsgBox("Wysłano do " + LItem.To, MsgBoxStyle.Information, "Wysyłanie wiadomości e-mail")
                        ' The form closes only when sending succeeds; on failure it stays open
                        ' with the error shown.
                        Me.Close()
                    Else
                        LRet.MessageBox("Wysyłanie wiadomości e-mail", MsgBoxStyle.Information)
                    End If
                End If
            Case "BTTO"
                Me.fPozycjeSlownikaTo = ObjApp.fPozycjeSlownikaEmail()
                Me.fPozycjeSlownikaTo.Show()
                Me.fPozycjeSlownikaTo.Focus()
            ' An empty tag is ignored rather than passed to the base class.
            Case ""
            Case Else
                ' Tags not handled here, such as OK or Save, fall back to the base form.
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub frmEmail_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPozycjeSlownikaCC = Nothing
        fPozycjeSlownikaTo = Nothing
    End Sub

    Private Sub fPozycjeSlownikaCC_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikaCC.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picker is closed and released before its selection is used, so a later pick
                ' needs a new BTCC click.
                If Not IsNothing(Me.fPozycjeSlownikaCC) Then
                    Me.fPozycjeSlownikaCC.Close()
                    Me.fPozycjeSlownikaCC = Nothing
                End If
                Dim LItem As CPozycjaSlownika
                LItem = e.Item
                ' A contact with a blank email leaves TxtCC unchanged and shows a warning with the
                ' contact's name.
                If Trim(LItem.Email) <> "" Then
                    Me.TxtCC.Text = LItem.Email
                Else
                    MsgBox(LItem.Nazwa + " nie posiada adresu e-mail!", MsgBoxStyle.Information, "")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPozycjeSlownikaCC = Nothing
        End Select
        ' Buttons are re-evaluated after every picker event, whatever its type.
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Works like the CC handler but fills TxtTo, which is why To is a required field for
    ''' validation.
    ''' </summary>
    Private Sub fPozycjeSlownikaTo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikaTo.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If Not IsNothing(Me.fPozycjeSlownikaTo) Then
                    Me.fPozycjeSlownikaTo.Close()
                    Me.fPozycjeSlownikaTo = Nothing
                End If
                Dim LItem As CPozycjaSlownika
                LItem = e.Item
                If Trim(LItem.Email) <> "" Then
                    Me.TxtTo.Text = LItem.Email
                Else
                    MsgBox(LItem.Nazwa + " nie posiada adresu e-mail!", MsgBoxStyle.Information, "")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPozycjeSlownikaTo = Nothing
        End Select
        Me.PVKlawisze()

    End Sub

End Class
