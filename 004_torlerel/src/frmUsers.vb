''' <summary>
''' Lists users in a list view and opens the selected CUser in frmUser, filling the base form's
''' hooks for loading rows, items and buttons. Users without the Admin role see only their own row
''' and cannot create or delete, and the user named admin can never be deleted. A login named admin
''' also gets three menu commands that pass the selected user, its settings or its password to
''' CGlobalChanges for every ewidencja of the license owner, then show the outcome in frmInfoList.
''' Saving the logged-in user swaps the in-memory current user.
''' </summary>
Public NotInheritable Class frmUsers
    ''' <summary>
    ''' Set only while one global command runs and reset to Nothing when it finishes.
    ''' </summary>
    Dim WithEvents lObjGlobalChanges As CGlobalChanges


    Sub New()
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' Clearing the old ContextMenu lets the strip, which gets the extra items below, show on
        ' right-click.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = BaseCtxMnuStrip

        ' The check is on the login name, not the Admin role, so other users holding the role do
        ' not get these commands; their tag strings are handled in PVButtonClick.
        If MdlMain.ObjApp.Db.CurrentUser.Nazwa = "admin" Then
            PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
            PVAddStripMenuItem(BaseCtxMnuStrip, "Dodaj użytkownika do innych ewidencji", "ADDUSERALL")
            PVAddStripMenuItem(BaseCtxMnuStrip, "Ustaw bieżące hasło we wszystkich ewidencjach", "UPDATEUSERPWDALL")
            PVAddStripMenuItem(BaseCtxMnuStrip, "Ustaw bieżące ustawienia użytkownika we wszystkich ewidencjach", "UPDATEUSERALL")
        End If
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CUser(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmUser
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.Admin)
    End Function

    <ComponentModel.Browsable(False)> _
    Public Overrides Property Filtr() As CBaseFiltr
        Get
            Dim lObjCurrentUser As CUser
            Dim lObjFiltr As CBaseFiltrItem

            lObjCurrentUser = ObjApp.Db.CurrentUser

            ' A user without the Admin role gets a filter on their own Id, so the list holds one
            ' row and any stored filter is ignored; admins get the stored filter.
            If Not lObjCurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                lObjFiltr = New CBaseFiltrItem("Id")

                lObjFiltr.Item = lObjCurrentUser.Id
                lObjFiltr.Is = True

                Return lObjFiltr
            Else
                Return MyBase.Filtr()
            End If
        End Get
        Set(ByVal Value As CBaseFiltr)
            ' The value is stored even for non-admins, and the getter uses it only for admins.
            MyBase.Filtr = Value
        End Set
    End Property

    Protected Overrides Sub PVKlawisze()
        Dim lObjCurrentUser As CUser = Nothing
        Dim lObjItem As CUser
        Dim lObjListItem As ListViewItem
        Dim lObjTag As CTag

        lObjCurrentUser = ObjApp.Db.CurrentUser

        ' Only the first selected row counts, reloaded by Id to read its name; with nothing
        ' selected the delete controls keep their earlier state.
        If Me.ListV.SelectedItems.Count > 0 Then
            lObjListItem = Me.ListV.SelectedItems.Item(0)

            lObjTag = lObjListItem.Tag

            lObjItem = New CUser(lObjTag.Id)

            Me.BtDelete.Enabled = (lObjItem.Nazwa <> "admin")
            Me.CtxMnuStripDelete.Enabled = (lObjItem.Nazwa <> "admin")
        End If

        ' Runs after the name check, so for non-admins it overrides any delete state set above.
        If Not lObjCurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
            Me.BtNew.Enabled = False
            Me.BtDelete.Enabled = False
            Me.CtxMnuStripNew.Enabled = False
            Me.CtxMnuStripDelete.Enabled = False
        End If

    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' The Id in the Tag is what PVGetDbItem and PVButtonClick use to reload the user.
        lObjListVItem.Tag = New CTag(CType(lObjRow.Item("Id"), Integer))
        lObjListVItem.Text = CType(lObjRow.Item("Nazwa"), String)

        ' Sub-items follow the name column in this order: full name, then description.
        lObjListVItem.SubItems.Add(lObjRow.Item("NazwiskoIImie"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Opis"))
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjRet As CRet
        Dim lObjTag As CTag
        Dim lObjItem As CUser
        Dim lObjEwidencje As Collection
        Dim lObjEwidencja As CEwidencja
        Dim lObjInfoList As frmInfoList

        lObjRet = New CRet

        ' The three admin commands share one sequence: confirm, build the ewidencja list, run the
        ' global change, show its InfoItems. Any other tag goes to the base form.
        Select Case lStrButtonTag
            Case "ADDUSERALL"
                If Me.ListV.SelectedItems.Count > 0 Then
                    lObjTag = Me.ListV.SelectedItems.Item(0).Tag
                    lObjItem = New CUser(lObjTag.Id)

                    ' DefaultButton2 makes No the default answer, so pressing Enter cancels; No
                    ' exits before the cursor changes.
                    If MsgBox("Czy na pewno chcesz utworzyć użytkownika """ & lObjItem.Nazwa & """ w pozostałych ewidencjach?", MsgBoxStyle.DefaultButton2 Or _
                                   MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atomatyczne tworzenie użytkowników") = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor
                    '
                    lObjEwidencje = New Collection
                    '
                    For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
                        ' The global methods receive a plain Collection copied from the license
                        ' owner's list of ewidencje.
                        lObjEwidencje.Add(lObjEwidencja)
                    Next

                    lObjGlobalChanges = New CGlobalChanges

                    ' Loads the user's roles before the call so they can travel with the user; the
                    ' password command skips this because it passes only the name and password.
                    lObjItem.SecurityRoles.FillCollection(True)

                    ' The year of the current period is passed with the list, and the returned
                    ' CRet carries per-ewidencja messages for the info list.
                    lObjRet = lObjGlobalChanges.GlobalCreateUser(lObjEwidencje, ObjApp.Ewidencja.AktOkres.Rok, lObjItem)

                    lObjInfoList = New frmInfoList

                    lObjInfoList.Item = lObjRet.InfoItems
                    lObjInfoList.Show()

                    ' Shown without a modal wait, so the user list stays usable while the results
                    ' are open.
                    lObjInfoList.PVSetFocus("DEFAULT")
                    '
                    lObjGlobalChanges = Nothing
                    lObjEwidencje = Nothing
                    '
                    Me.Cursor = Cursors.Default
                End If

            Case "UPDATEUSERALL"
                If Me.ListV.SelectedItems.Count > 0 Then
                    lObjTag = Me.ListV.SelectedItems.Item(0).Tag
                    lObjItem = New CUser(lObjTag.Id)

                    If MsgBox("Czy na pewno chcesz zmienić ustawienia użytkownika """ & lObjItem.Nazwa & """ w pozostałych ewidencjach na takie jak w tej ewidencji?", MsgBoxStyle.DefaultButton2 Or _
                                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atomatyczna zmiana ustawień użytkownika") = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor
                    '
                    lObjEwidencje = New Collection
                    '
                    For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
                        lObjEwidencje.Add(lObjEwidencja)
                    Next

                    lObjGlobalChanges = New CGlobalChanges

                    ' Same role loading as for creation, so role settings can be carried over by
                    ' the update.
                    lObjItem.SecurityRoles.FillCollection(True)

                    lObjRet = lObjGlobalChanges.GlobalUpdateUser(lObjEwidencje, ObjApp.Ewidencja.AktOkres.Rok, lObjItem)

                    lObjInfoList = New frmInfoList

                    lObjInfoList.Item = lObjRet.InfoItems
                    lObjInfoList.Show()

                    lObjInfoList.PVSetFocus("DEFAULT")
                    '
                    lObjGlobalChanges = Nothing
                    lObjEwidencje = Nothing
                    '
                    Me.Cursor = Cursors.Default
                End If

            Case "UPDATEUSERPWDALL"
                If Me.ListV.SelectedItems.Count > 0 Then
                    lObjTag = Me.ListV.SelectedItems.Item(0).Tag
                    lObjItem = New CUser(lObjTag.Id)

                    If MsgBox("Czy na pewno chcesz zmienić hasło użytkownika """ & lObjItem.Nazwa & """ w pozostałych ewidencjach?", MsgBoxStyle.DefaultButton2 Or _
                                     MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atomatyczna zmiana hasła") = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor
                    '
                    lObjEwidencje = New Collection
                    '
                    For Each lObjEwidencja In ObjApp.LicenseOwner.Ewidencje
                        lObjEwidencje.Add(lObjEwidencja)
                    Next

                    lObjGlobalChanges = New CGlobalChanges

                    ' Only the login name and the stored Haslo are passed, not the CUser itself.
                    lObjRet = lObjGlobalChanges.GlobalUpdateUserPwd(lObjEwidencje, ObjApp.Ewidencja.AktOkres.Rok, lObjItem.Nazwa, lObjItem.Haslo)

                    lObjInfoList = New frmInfoList

                    lObjInfoList.Item = lObjRet.InfoItems
                    lObjInfoList.Show()

                    lObjInfoList.PVSetFocus("DEFAULT")
                    '
                    lObjGlobalChanges = Nothing
                    lObjEwidencje = Nothing
                    '
                    Me.Cursor = Cursors.Default
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub frmUsers_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles Me.PVFormEvent
        Dim lObjEvent As CFormEvent.FORM_EVENT
        Dim lObjItem As CUser

        lObjEvent = e.Event

        Select Case lObjEvent
            ' Only item updates matter here; other form events pass through unchanged.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjItem = e.Item

                ' When the edited user is the logged-in one, CurrentUser is replaced. Later role
                ' and filter checks then use the saved values; the session's period and system
                ' date, held only in memory, are carried over.
                If lObjItem.Id = ObjApp.CurrentUser.Id Then
                    lObjItem.Config.Okres = ObjApp.CurrentUser.Config.Okres
                    lObjItem.Config.DataSystemowa = ObjApp.CurrentUser.Config.DataSystemowa
                    ObjApp.Db.CurrentUser = lObjItem
                End If
        End Select
    End Sub
End Class
