''' <summary>
''' Edits the rich text of a CRtfText item in a RichTextBox whose width comes from the item's width
''' in centimetres, with a numbered centimetre ruler panel above it. The base-class hooks drive it:
''' PVFillForm sizes the controls and loads RtfValue, and PVFillObject writes the edited RTF back.
''' Toolbar tags are handled in PVButtonClick, and any unknown tag goes to the base class. The
''' context-menu and key hooks enable copy and cut only when text is selected.
''' </summary>
Public NotInheritable Class FrmRtfText
    Inherits frmBaseItem

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        PnlLinijka.Height = 20
        ' The ruler sits directly under the top panel, and the editor fills the remaining height
        ' below it.
        PnlLinijka.Top = PnlTop.Height
        TxtRtf.Top = PnlLinijka.Top + PnlLinijka.Height
        TxtRtf.Height = PanelFill.Height - TxtRtf.Top
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjRtf As CRtfText
        lObjRtf = Item

        ' 0.3937007 inches per centimetre times DeviceDpi gives pixels per centimetre. At 96 DPI
        ' and CmWidth 10, that is 377.95 px, so the form is 578 px wide, the box 443 px wide, and
        ' the right margin 408 px.
        Width = 0.3937007F * DeviceDpi * lObjRtf.CmWidth + 200
        TxtRtf.Width = 0.3937007F * DeviceDpi * lObjRtf.CmWidth + 40 + 25
        TxtRtf.Left = ((Width) - TxtRtf.Width) / 2
        PnlLinijka.Width = TxtRtf.Width
        PnlLinijka.Left = TxtRtf.Left

        TxtRtf.RightMargin = 0.3937007F * DeviceDpi * lObjRtf.CmWidth + 10 + 20
        TxtRtf.Rtf = lObjRtf.RtfValue
        TxtRtf.ScrollBars = RichTextBoxScrollBars.ForcedVertical
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjRtf As CRtfText
        lObjRtf = Item
        lObjRtf.RtfValue = TxtRtf.Rtf
    End Sub

    Protected Overrides Sub PVKlawisze()
        CtxMnuTextCopy.Enabled = (TxtRtf.SelectedText <> "")
        ' Paste is offered only when the clipboard holds plain text.
        CtxMnuTextPaste.Enabled = Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)
        CtxMnuTextCut.Enabled = (TxtRtf.SelectedText <> "")

        MyBase.PVKlawisze()
    End Sub

    Protected Overrides Sub PVOnBaseMnuOpening(ByVal sender As Object, ByVal e As EventArgs)
        CtxMnuTextCopy.Enabled = (TxtRtf.SelectedText <> "")
        CtxMnuTextPaste.Enabled = Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)
        CtxMnuTextCut.Enabled = (TxtRtf.SelectedText <> "")

        ' PVKlawisze repeats these assignments, then runs the base handling.
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Select Case lStrTag
            Case "TEXTLEFT"
                TxtRtf.SelectionAlignment = HorizontalAlignment.Left

            Case "TEXTRIGHT"
                TxtRtf.SelectionAlignment = HorizontalAlignment.Right

            Case "TEXTCENTER"
                TxtRtf.SelectionAlignment = HorizontalAlignment.Center

            Case "TEXTFONT"
                Dim lFrmFontDialog As New FontDialog
                lFrmFontDialog.ShowColor = True
                ' With no selection, the dialog starts from the control's default font.
                If TxtRtf.SelectedText <> "" Then
                    lFrmFontDialog.Font = TxtRtf.SelectionFont
                Else
                    lFrmFontDialog.Font = TxtRtf.Font
                End If
                If lFrmFontDialog.ShowDialog = DialogResult.OK Then
                    TxtRtf.SelectionFont = lFrmFontDialog.Font
                    TxtRtf.SelectionColor = lFrmFontDialog.Color
                End If
                lFrmFontDialog.Dispose()

            Case "TEXTPASTE"
                TxtRtf.Paste()

            Case "TEXTCOPY"
                TxtRtf.Copy()

            Case "TEXTCUT"
                TxtRtf.Cut()

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Private Sub PnlLinijka_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PnlLinijka.Paint
        Dim lIntRozmiar As Integer
        Dim lIntSzerokoscCm As Integer
        Dim lIntGen As Integer

        ' Continuing the 96 DPI example, 408 / 37.795 rounds to 11 labels past zero. The 37.795 px
        ' spacing rounds to 38 px per label.
        lIntRozmiar = TxtRtf.RightMargin / (0.3937007F * DeviceDpi)

        lIntSzerokoscCm = 0.3937007F * DeviceDpi
        e.Graphics.Clear(Color.White)
        Dim lFntCzcionka As Font

        lFntCzcionka = New System.Drawing.Font(FontFamily.GenericSansSerif, 7)

        For lIntGen = 0 To lIntRozmiar
            e.Graphics.DrawString(lIntGen, lFntCzcionka, Brushes.Black, lIntSzerokoscCm * lIntGen + 8, 5)
        Next
        lFntCzcionka.Dispose()
    End Sub
End Class
