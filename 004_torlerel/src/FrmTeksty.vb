''' <summary>
''' Lists CTekst records. The overrides give the base list form an item factory, the frmTekst editor
''' and a security role. It adds an "ADDALLEW" context-menu action. For one selected text, that
''' action lets the user pick registers in frmUniListEwidencje and asks for confirmation. It then
''' calls CGlobalChanges.GlobalTekstAdd and shows any returned info messages in a separate window.
''' </summary>
Public NotInheritable Class frmTeksty

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  Protected Overrides Sub PVOnFormLoad()
    MyBase.PVOnFormLoad()
    ' The old-style ContextMenu is cleared so that the strip assigned next is the menu the list
    ' shows.
    ListV.ContextMenu = Nothing
    ListV.ContextMenuStrip = BaseCtxMnuStrip
    PVAddStripMenuItem(BaseCtxMnuStrip, New System.Windows.Forms.ToolStripSeparator)
    ' The "ADDALLEW" tag links this item to PVKlawisze and PVButtonClick.
    PVAddStripMenuItem(BaseCtxMnuStrip, "Utwórz w innych ewidencjach", "ADDALLEW")
  End Sub

  Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
    Return New CTekst(lObjTag.Id)
  End Function

  Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
    Return New frmTekst()
  End Function

  Protected Overrides Function PVGetSecurityRole() As CSecurityRole
    Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Teksty)
  End Function

  Protected Overrides Sub PVKlawisze()
    ' The action is enabled only when exactly one row is selected.
    If ListV.SelectedItems.Count = 1 Then
      PVSetEnabledToolStripItem(BaseCtxMnuStrip, "ADDALLEW", True)
    Else
      PVSetEnabledToolStripItem(BaseCtxMnuStrip, "ADDALLEW", False)
    End If
  End Sub

  Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
    Select Case lStrButtonTag
      Case "ADDALLEW"
        If ListV.SelectedItems.Count = 1 Then
          Dim lObjTag As CTag = DirectCast(ListV.SelectedItems(0).Tag, CTag)
          ' The record is built from the Id stored in the selected row's CTag.
          Dim lObjItem As CTekst = New CTekst(lObjTag.Id)
          Dim lObjWynik As New CUniListEwidencje
          Dim lFrmDlg As New frmUniListEwidencje
          ' The dialog fills lObjWynik, and its RetItems are read after the dialog returns OK.
          lFrmDlg.PVSetItem(lObjWynik)
          lFrmDlg.PVFillFormControls()
          If lFrmDlg.ShowDialog(Me) = DialogResult.OK Then
            If MsgBox("Czy na pewno chcesz utworzyć treść """ & lObjItem.Nazwa _
              & """ w wybranych (" & CStr(lObjWynik.RetItems.Count) & ") ewidencjach?", _
               MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Kopiowanie") = MsgBoxResult.Yes Then
              Dim lObjEwy As Collection = New Collection
              ' The chosen registers are copied into a Collection for GlobalTekstAdd. With none
              ' chosen, no call is made.
              For Each lObjEw As CEwidencja In lObjWynik.RetItems
                lObjEwy.Add(lObjEw)
              Next
              If lObjEwy.Count > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Dim lObjRet As CRet
                Dim lObjGlbChg As New CGlobalChanges
                ' The text is added for the year of the application's current period, using the
                ' logged-in user's credentials.
                lObjRet = lObjGlbChg.GlobalTekstAdd(lObjEwy, ObjApp.Ewidencja.AktOkres.Rok, lObjItem, _
                  ObjApp.CurrentUserName, ObjApp.CurrentUserPwd)
                ' Messages open in a modeless window, so this form stays usable.
                If lObjRet.InfoItems.Count > 0 Then
                  Dim lFrm As frmInfoList = New frmInfoList
                  lFrm.Item = lObjRet.InfoItems
                  lFrm.Show()
                  lFrm.PVSetFocus("DEFAULT")
                End If
                Me.Cursor = Cursors.Default
              End If
            End If
          End If
          ' The dialog is disposed whatever the user chose.
          lFrmDlg.Dispose()
        End If
      ' Any other tag is handled by the base list form.
      Case Else
        MyBase.PVButtonClick(lStrButtonTag)
    End Select
  End Sub

End Class
