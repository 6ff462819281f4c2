''' <summary>
''' Edits a CSmsAny item (a phone number and an SMS text) and sends it through the configured
''' email-to-SMS operator. PVFillForm loads the item into the text boxes and fills a combo with
''' stored SMS texts, and PVFillObject copies the text boxes back into the item before sending.
''' PVKlawisze recomputes the button states and the character counter, and it runs again after each
''' combo change and each dictionary selection. The number can be typed, or picked from a dictionary
''' form whose OK event fills it in. Sending checks the configuration first, then sends, reports the
''' result and closes the form.
''' </summary>
Public NotInheritable Class frmSendAnySms
    Inherits frmBaseItem

#Region "Controls"
#End Region
#Region "Properties"

    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow

#End Region
#Region "Methods"

    Protected Overrides Sub PVFillForm()
        Dim objItem As CSmsAny = Item

        ' Text
        TxtNumerTelefonu.Text = objItem.NumerTelefonu
        TxtTrescSms.Text = objItem.TrescSms

        ' Listy
        Call MdlMain.ObjApp.FillAnyCbo(Me.CboTrescSms, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.TrescSMS & " ORDER BY Nazwa", New CListItem(0, "Wpisany ręcznie"), New CListItem(0, "Wpisany ręcznie"))
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objItem As CSmsAny = Item

        ' Text
        objItem.NumerTelefonu = TxtNumerTelefonu.Text
        objItem.TrescSms = TxtTrescSms.Text

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' The number must have at least nine characters once spaces are removed. For example, "600
        ' 700 80" becomes "60070080", which has eight characters, so Send stays disabled.
        BtSend.Enabled = Len(Trim(TxtNumerTelefonu.Text).Replace(" ", "")) >= 9 And Trim(TxtTrescSms.Text) <> ""

        lblIloscZnakow.Text = Len(TxtTrescSms.Text) & " znaków"

        ' Here PVValidateForm performs no checks, so Ok and Save are always enabled.
        Dim bTmp As Boolean = PVValidateForm().BResult

        BtOk.Enabled = bTmp
        BtSave.Enabled = bTmp

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim bRet As Boolean = True

        Return New CRet(bRet)
    End Function

#End Region
#Region "Events"

    Private Sub CboTrescSms_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboTrescSms.SelectedIndexChanged

        Dim objItem As CListItem = Nothing
        Dim objSms As CTekst = Nothing
        Dim rtfText As System.Windows.Forms.RichTextBox = Nothing

        ' Index 0 is skipped, so choosing it leaves the typed text as it is.
        If CboTrescSms.SelectedIndex > 0 Then

            objItem = CboTrescSms.SelectedItem
            objSms = New CTekst(objItem.Id)
            rtfText = New System.Windows.Forms.RichTextBox

            ' Stored texts are RTF, and a temporary RichTextBox turns them into plain text.
            rtfText.Rtf = objSms.Tresc

            ' Only the first 160 characters are kept. A 200-character text loses its last 40.
            TxtTrescSms.Text = Microsoft.VisualBasic.Left(rtfText.Text, 160)

            rtfText.Dispose()
            rtfText = Nothing

        End If

        PVKlawisze()

    End Sub

    Private Sub CboTrescSms_TextChanged(sender As Object, e As System.EventArgs) Handles CboTrescSms.TextChanged

        PVKlawisze()

    End Sub

    Private Sub BtSend_Click(sender As Object, e As System.EventArgs) Handles BtSend.Click

        Dim objCfgRet As CRet = Nothing
        Dim objSmsRet As CRet = Nothing
        Dim objSmsAsp As CBaseSmsEmailMsg = Nothing
        Dim objSms As CSmsAny = Item
        Dim sInfo As String = ""
        Dim arSmsTo() As String = Nothing

        ' Disabling the button and then calling DoEvents repaints it before the send blocks the
        ' UI, which prevents a second click.
        BtSend.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        ' Konfiguracja
        objCfgRet = ObjApp.Config.IsCfgOk_EmailToSms

        ' Nothing is copied or sent unless the email-to-SMS configuration passes its check.
        If objCfgRet.BResult Then

            ' Fill
            PVFillObject()

            ' Send
            Select Case ObjApp.Config.EmailToSmsOperator
                Case CGlobalConfig.eEmailToSmsOperator.SmsApi
                    objSmsAsp = New CSmsEmailMsg_SmsApi
            End Select
            objSmsAsp.ToNumeryTelefonow = Trim(objSms.NumerTelefonu)
            objSmsAsp.TrescSms = Trim(objSms.TrescSms)

            objSmsRet = objSmsAsp.Send

            If objSmsRet.BResult Then
                ' Recipient strings longer than 100 characters are reported as a count. For
                ' example, "111111111;222222222" splits into two elements, an upper bound of 1
                ' plus 1 gives 2.
                If Len(objSmsAsp.ToNumeryTelefonow) > 100 Then

                    arSmsTo = Split(objSmsAsp.ToNumeryTelefonow, ";")
                    sInfo = "Na " & arSmsTo.GetUpperBound(0) + 1 & " numery"

                Else

                    sInfo = "Na numer(y):" & objSms.NumerTelefonu

                End If
                MsgBox(sInfo & " wysłano wiadomość SMS o treści: " & objSms.TrescSms)
            Else
                objSmsRet.MessageBox("Wysyłanie SMS", MsgBoxStyle.Information)
            End If

        Else
            objCfgRet.MessageBox("Wysyłanie SMS", MsgBoxStyle.Information)
        End If

        Me.Close()

    End Sub

    Private Sub BtSlownik_Click(sender As Object, e As System.EventArgs) Handles BtSlownik.Click

        fPozycjeSlownikow = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.KsiazkaAdresowa)
        fPozycjeSlownikow.Show()
        fPozycjeSlownikow.PVSetFocus()

    End Sub

    Private Sub frmSendAnySms_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops the reference so a later event from the dictionary form no longer targets this
        ' form.
        fPozycjeSlownikow = Nothing
    End Sub

    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, e As CFormEvent) Handles fPozycjeSlownikow.PVFormEvent

        Dim obj As CPozycjaSlownika = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                obj = e.Item

                ' On OK, the chosen entry's mobile number replaces whatever was in the field.
                TxtNumerTelefonu.Text = obj.TelefonKomorkowySms
            Case Else
        End Select

        PVKlawisze()

    End Sub

    Private Sub TxtNumerTelefonu_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtNumerTelefonu.KeyDown
        Dim KeyCode = e.KeyCode
        ' Only top-row digits, the semicolon separator used when splitting recipients, and editing
        ' or navigation keys get through. Numpad digits are suppressed.
        If (KeyCode < Keys.D0 OrElse KeyCode > Keys.D9) AndAlso
            KeyCode <> Keys.OemSemicolon AndAlso
            KeyCode <> Keys.Back AndAlso
            KeyCode <> Keys.Left AndAlso
            KeyCode <> Keys.Right AndAlso
            KeyCode <> Keys.Delete AndAlso
            KeyCode <> Keys.Home AndAlso
            KeyCode <> Keys.End Then
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

#End Region
End Class
