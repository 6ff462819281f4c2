''' <summary>
''' Edits one CTekst record: PVFillForm copies the record's date, name, type and RTF body into the
''' controls, and PVFillObject writes them back. PVValidateForm accepts the form only when the name
''' is non-blank, and PVKlawisze uses that result to enable OK and Save. It also locks the type
''' combo once the record has a nonzero Id. The body's context menu items all go through Ctx_Click,
''' which passes each item's Tag to CtxMnuTextClick to pick the action.
''' </summary>
Public NotInheritable Class frmTekst

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  Private Sub frmTekst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' All seven menu items share one handler, so a new item needs a Tag that matches a case in
    ' CtxMnuTextClick.
    AddHandler CtxMnuTextLeft.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextRight.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextCenter.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextFont.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextCopy.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextPaste.Click, AddressOf Ctx_Click
    AddHandler CtxMnuTextCut.Click, AddressOf Ctx_Click
    TxtTresc.ContextMenu = CtxMnuText
  End Sub

  Protected Sub Ctx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim lObjMnuItem As PVContextMenu.CMenuItem
    lObjMnuItem = CType(sender, PVContextMenu.CMenuItem)
    ' A Tag that matches no case in CtxMnuTextClick does nothing.
    CtxMnuTextClick(lObjMnuItem.Tag)
  End Sub

  Private Sub CtxMnuText_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuText.Popup
    ' Copy and Cut stay disabled on an empty selection. Paste is enabled only when the clipboard
    ' holds text.
    CtxMnuTextCopy.Enabled = TxtTresc.SelectedText <> ""
    CtxMnuTextPaste.Enabled = System.Windows.Forms.Clipboard.GetDataObject().GetDataPresent(System.Windows.Forms.DataFormats.Text)
    CtxMnuTextCut.Enabled = TxtTresc.SelectedText <> ""
  End Sub

  Protected Sub CtxMnuTextClick(ByVal lStrButtonTag As String)
    Dim lFDlgCZcionka As System.Windows.Forms.FontDialog
    Select Case lStrButtonTag
      Case "TEXTLEFT" : TxtTresc.SelectionAlignment = HorizontalAlignment.Left
      Case "TEXTRIGHT" : TxtTresc.SelectionAlignment = HorizontalAlignment.Right
      Case "TEXTCENTER" : TxtTresc.SelectionAlignment = HorizontalAlignment.Center
      Case "TEXTFONT"
        lFDlgCZcionka = New System.Windows.Forms.FontDialog
        lFDlgCZcionka.ShowColor = True
        ' Font and colour change only when the dialog is confirmed, and they apply to the current
        ' selection only.
        If lFDlgCZcionka.ShowDialog = DialogResult.OK Then
          TxtTresc.SelectionFont = lFDlgCZcionka.Font
          TxtTresc.SelectionColor = lFDlgCZcionka.Color
        End If
        lFDlgCZcionka = Nothing
      Case "PASTE" : TxtTresc.Paste()
      Case "COPY" : TxtTresc.Copy()
      Case "CUT" : TxtTresc.Cut()
    End Select
  End Sub

  Protected Overrides Sub PVFillForm()
    Dim lObjTekst As CTekst = DirectCast(Item, CTekst)
    With lObjTekst
      DtData.Value = .Data
      TxtNazwa.Text = .Nazwa
      .FillCboTyp(CboTyp, .Typ)
      ' The body is kept as RTF, so alignment, font and colour survive the round trip through
      ' PVFillObject.
      TxtTresc.Rtf = .Tresc
    End With
  End Sub

  Protected Overrides Sub PVFillObject()
    Dim lObjTekst As CTekst = DirectCast(Item, CTekst)
    With lObjTekst
      .Data = DtData.Value
      .Nazwa = TxtNazwa.Text
      ' This line needs a selected CListItem in the combo. The item's Id is cast to
      ' CTekst.eTypTekstu.
      .Typ = CType(CType(CboTyp.SelectedItem, CListItem).Id, CTekst.eTypTekstu)
      .Tresc = TxtTresc.Rtf
    End With
  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim lObjTekst As CTekst = DirectCast(Item, CTekst)
    ' The type can be chosen only while the record is new (Id 0).
    CboTyp.Enabled = (lObjTekst.Id = 0)
    Dim lBlnState As Boolean = PVValidateForm.BResult
    BtOk.Enabled = lBlnState
    BtSave.Enabled = lBlnState
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim lBlnResult As Boolean = True
    ' Trim makes a name of only spaces fail validation.
    If Trim(TxtNazwa.Text) = "" Then lBlnResult = False
    Return New CRet(lBlnResult)
  End Function

End Class
