''' <summary>
''' Lists interest-rate types on a base list form and adds two context-menu actions: an interest
''' calculator and copying the selected type's rates into other ledgers. PVOnFormLoad registers the
''' menu items with text tags. PVKlawisze turns the copy action on or off from the selection and the
''' user's update right. PVButtonClick dispatches on those same tags. The copy path loads the type's
''' rates and lets the user pick ledgers in a dialog. After a confirmation it drops the ledger now
''' open, passes the rest to CGlobalChanges together with the current year and credentials, and
''' shows any returned messages.
''' </summary>
Public NotInheritable Class frmRodzajeOdsetek

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub PVOnFormLoad()
        Call MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip

        ' The second argument of each call is the tag that PVButtonClick later matches, and the
        ' "-" entries with empty tags act as separators.
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "-", "", Nothing)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "Kalkulator odsetek", "KALKULATOR", Nothing)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "-", "", Nothing)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "Aktualizuj w innych ewidencjach", "AKTUALIZUJALLEW", Nothing)
    End Sub
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CRodzajOdsetek(lObjTag.Id)
    End Function
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRodzajOdsetek
    End Function
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.RodzajeOdsetek)
    End Function
    Protected Overrides Sub PVKlawisze()
        ' Because this uses And rather than AndAlso, HaveSecurityRole is evaluated even when the
        ' selection count is not 1.
        If ListV.SelectedItems.Count = 1 And MdlMain.ObjApp.CurrentUser.HaveSecurityRole( _
                                                    CSecurityRoles.eRoleValue.RodzajeOdsetek, _
                                                    CUserSecurityRole.eRoleType.AllowUpdate, _
                                                    CUserSecurityRole.eRoleApply.Any _
                                                    ) Then
            ' do sprawdzania uprawnień mogę użyć, gdyż ja pośrednio się odwołuję i mogę zrobić, 
            '   gdyż nazwa akcji jest taka sama jak kod uprwnień
            PVSetEnabledToolStripItem(BaseCtxMnuStrip, "AKTUALIZUJALLEW", True)

        Else
            ' The copy action stays disabled when no row or several rows are selected, or when the
            ' user lacks the update right.
            PVSetEnabledToolStripItem(BaseCtxMnuStrip, "AKTUALIZUJALLEW", False)
        End If
    End Sub
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lDlgKalkOdsetek As frmKalkulatorOdsetek
        Dim lObjTag As CTag
        Dim lObjRodzajeOdsetek As CRodzajOdsetek
        Dim lDlgUniList As frmUniListEwidencje
        Dim lDlgResult As DialogResult
        Dim lObjEwidenceje As CUniListEwidencje
        Dim lObjCol As Collection, lObjEwidencja As CEwidencja
        Dim lObjGlobalChanges As CGlobalChanges
        Dim lObjRet As CRet
        Dim lDlgInfoList As frmInfoList

        Select Case lStrButtonTag
            Case "KALKULATOR"
                lDlgKalkOdsetek = New frmKalkulatorOdsetek
                Call lDlgKalkOdsetek.ShowDialog(Me)
                ' The modal calculator returns only after it closes, so it can be disposed right
                ' away.
                Call lDlgKalkOdsetek.Dispose()
            Case "AKTUALIZUJALLEW"
                ' The selection is checked again here rather than relying only on the menu item's
                ' enabled state.
                If ListV.SelectedItems.Count <> 1 Then Exit Sub

                lObjTag = CType(ListV.SelectedItems(0).Tag, CTag)
                lObjRodzajeOdsetek = New CRodzajOdsetek(lObjTag.Id)
                ' The selected type's rates are loaded before the object is handed to the global
                ' update.
                Call lObjRodzajeOdsetek.StopyOdsetek.FillCollection(True)

                lObjEwidenceje = New CUniListEwidencje
                lDlgUniList = New frmUniListEwidencje
                ' The dialog is bound to lObjEwidenceje, and after OK its RetItems holds the
                ' chosen ledgers used in the prompt count and the loop below.
                Call lDlgUniList.PVSetItem(lObjEwidenceje)
                Call lDlgUniList.PVFillFormControls()
                lDlgResult = lDlgUniList.ShowDialog(Me)
                If lDlgResult = DialogResult.OK Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
                    If MsgBox("Czy na pewno chcesz zaktualizować stopy odsetek dla """ & lObjRodzajeOdsetek.Nazwa _
                        & """ w wybranych (" & CStr(lObjEwidenceje.RetItems.Count) _
                        & ") ewidencjach?" _
                        , CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), _
                          "Aktualizacja") = MsgBoxResult.Yes Then
                        ' muszę odfiltrować tę, na której aktualnie pracuję, bo już mam ją zaktualizowaną
                        lObjCol = New Collection
                        For Each lObjEwidencja In lObjEwidenceje.RetItems
                            ' For example, if three ledgers are picked and one is the ledger now
                            ' open, two are passed on.
                            If lObjEwidencja.Id <> MdlMain.ObjApp.Ewidencja.Id Then
                                lObjCol.Add(lObjEwidencja)
                            End If
                        Next
                        ' If the only ledger picked was the current one, nothing runs and no
                        ' message is shown.
                        If lObjCol.Count > 0 Then
                            ' trzeba uaktualniać, tylko gdy jest na czym
                            Cursor.Current = Cursors.WaitCursor
                            lObjGlobalChanges = New CGlobalChanges
                            ' primo użyję to samą rutynę
                            lObjRet = lObjGlobalChanges.GlobalRodzajeOdsetekUpdate( _
                                                            lObjCol, _
                                                            MdlMain.ObjApp.Ewidencja.AktOkres.Rok, _
                                                            lObjRodzajeOdsetek, _
                                                            MdlMain.ObjApp.CurrentUserName, _
                                                            MdlMain.ObjApp.CurrentUserPwd _
                                                            )
                            ' The info list opens non-modally and only when the update returned at
                            ' least one message.
                            If lObjRet.InfoItems.Count > 0 Then
                                lDlgInfoList = New frmInfoList
                                lDlgInfoList.Item = lObjRet.InfoItems
                                lDlgInfoList.Show()
                                lDlgInfoList.PVSetFocus("DEFAULT")
                            End If
                            Cursor.Current = Cursors.Default
                        End If
                    End If
                End If
                ' The ledger dialog is disposed whether or not the user confirmed.
                Call lDlgUniList.Dispose()
            Case Else
                ' Any tag not handled here, including the base form's own buttons, goes to the
                ' base implementation.
                Call MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub
End Class
