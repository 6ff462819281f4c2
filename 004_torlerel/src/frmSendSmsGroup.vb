''' <summary>
''' Sends one SMS to each recipient held by a CSmsGroup item. PVFillForm fills the template combo
''' and the recipient list. Choosing a template puts its text into the message box, and PVKlawisze
''' enables BtSend only when there are recipients and the text is not blank. BtSend_Click first
''' copies the typed text into the item through PVFillObject. It then sends the recipients' messages
''' one by one through the configured operator and closes the form.
''' </summary>
Public NotInheritable Class frmSendSmsGroup
    Inherits torlerel.frmBaseItem

    ''' <summary>
    ''' Stays Nothing until BtSend_Click creates a sender for the configured operator.
    ''' </summary>
    Private WithEvents lObjSms As CBaseSmsEmailMsg = Nothing


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' Do ustawiania zawartości kontrolek w formularzu
    Protected Overrides Sub PVFillForm()
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)

        ' Both extra entries carry Id 0 for typed text; the selection handler below skips index 0,
        ' so choosing that entry leaves TxtTrescSms unchanged.
        ObjApp.FillAnyCbo(CboTrescSms, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.TrescSMS & " ORDER BY Nazwa", New CListItem(0, "Wpisany ręcznie"), New CListItem(0, "Wpisany ręcznie"))

        FillListV()
    End Sub

    ' Do ustawiania właściwości obiektu
    Protected Overrides Sub PVFillObject()
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)

        lObj.SetTrescSms(TxtTrescSms.Text)
    End Sub

    ' Do zarządzania stanem klawiszy na formularzu (enabled/disabled/captions)
    Protected Overrides Sub PVKlawisze()
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)
        Dim lBValid As Boolean = False

        '---
        BtSend.Enabled = (ListVAdresaci.Items.Count > 0) And (Trim(TxtTrescSms.Text) <> "")

        '---
        lBValid = Me.PVValidateForm.BResult

        ' PVValidateForm as written always returns True, so Ok and Save are enabled whenever this
        ' runs, while BtSend depends on its own check above.
        BtOk.Enabled = lBValid
        BtSave.Enabled = lBValid
    End Sub

    ' Validacja formualarza.
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBValid As Boolean = True
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)


        Return New CRet(lBValid)
    End Function

    ''' <summary>
    ''' lSelectedIndex is zero-based against the one-based lItemNo: the default 0 selects the first
    ''' row, 2 selects the third, and a value past the end selects nothing.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lSelectedIndex As Integer = 0)
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)
        Dim lListVItem As ListViewItem = Nothing
        Dim lObjElem As CSmsAny = Nothing
        Dim lItemNo As Integer = 0

        ListVAdresaci.Items.Clear()

        For Each lObjElem In lObj.Pozycje
            lItemNo = lItemNo + 1

            lListVItem = New ListViewItem(lObjElem.NumerTelefonu)

            lListVItem.SubItems.Add(lObjElem.NazwaKontrahenta)
            lListVItem.SubItems.Add(lObjElem.Suffix)

            lListVItem.ImageIndex = 0
            ListVAdresaci.Items.Add(lListVItem)

            If lItemNo = lSelectedIndex + 1 Then
                lListVItem.Selected = True
                lListVItem.Focused = True
            End If
        Next

        ' Refreshes BtSend, since its state depends on the row count just rebuilt.
        PVKlawisze()
    End Sub

    Private Sub CboTrescSms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTrescSms.SelectedIndexChanged
        Dim lObjCbo As CListItem = Nothing
        Dim lObjT As CTekst = Nothing
        Dim lText As System.Windows.Forms.RichTextBox = Nothing

        If CboTrescSms.SelectedIndex > 0 Then
            lObjCbo = CType(CboTrescSms.SelectedItem, CListItem)
            lObjT = New CTekst(lObjCbo.Id)

            ' The stored text is RTF, so a temporary RichTextBox turns it into plain text; a
            ' 200-character result keeps its first 160 characters, and shorter text stays whole.
            lText = New RichTextBox()
            lText.Rtf = lObjT.Tresc
            TxtTrescSms.Text = Strings.Left(lText.Text, 160)
            lText.Dispose()
            lText = Nothing
        End If

        PVKlawisze()
    End Sub

    Private Sub CboTrescSms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTrescSms.TextChanged
        PVKlawisze()
    End Sub

    Private Sub BtSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSend.Click
        Dim lRet As CRet = Nothing
        Dim lObj As CSmsGroup = CType(Item, CSmsGroup)
        Dim lListVItem As ListViewItem = Nothing
        Dim lObjE As CSmsAny = Nothing
        Dim lAnswer As String = ""
        Dim lParts() As String = Nothing
        Dim i As Integer = 1


        '---
        BtSend.Enabled = False
        ' Lets the disabled button repaint before the blocking send loop starts.
        Application.DoEvents()

        '---
        lRet = ObjApp.Config.IsCfgOk_EmailToSms
        ' If the email-to-SMS configuration is not valid, its message is shown and nothing is
        ' sent.
        If lRet.BResult Then
            '---
            Call PVFillObject()

            '---
            Select Case ObjApp.Config.EmailToSmsOperator
                Case CGlobalConfig.eEmailToSmsOperator.SmsApi

                    lObjSms = New CSmsEmailMsg_SmsApi()

                Case Else
                    '---
            End Select

            '---
            With lObj
                ' Positions are indexed from 1; the loop stops at the first failed send.
                For i = 1 To .Pozycje.Count
                    lObjE = Nothing
                    lObjE = CType(.Pozycje(i), CSmsAny)
                    lObjSms.ToNumeryTelefonow = Trim(lObjE.NumerTelefonu)
                    lObjSms.TrescSms = Trim(lObjE.TrescSms)
                    lRet = lObjSms.Send
                    If Not lRet.BResult Then
                        Exit For
                    End If
                Next
            End With

            '---
            If lRet.BResult Then
                ' After a full loop i is Count + 1, so with 5 positions i is 6 and the message
                ' reports 5; with no positions the loop does not run, i stays 1, and it reports 0.
                MsgBox("Wysłano wiadomość SMS do " & i - 1 & " adresatów.")
            Else
                lRet.MessageBox("Wysyłanie SMS", MsgBoxStyle.Information)
            End If
        Else
            lRet.MessageBox("Wysyłanie SMS", MsgBoxStyle.Information)
        End If

        ' The form closes after every outcome, including a failed configuration check or a failed
        ' send.
        Me.Close()
    End Sub

    Private Sub TxtTrescSms_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTrescSms.TextChanged
        ' Counts every character, including spaces and line breaks.
        lblIloscZnaków.Text = Len(TxtTrescSms.Text) & " znaków"
    End Sub
End Class
