' Loads database rows into a ListView and turns button, context-menu, keyboard and double-click
' input into string commands that one dispatcher handles. RefreshListV builds the query from
' SqlCommand() and lets the current filter and the user's security filter amend it. It then fills
' the list row by row through PVFillListVItem and updates the button states. Derived forms supply
' the query text, the row-to-object mapping, the editor and filter forms and the required security
' role through the overridable PV hooks. The form runs either as an MDI child, where closing only
' minimizes it, or as a modal picker whose OK collects the selected objects; child editor and
' filter forms report back through PVFormEvent handlers.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmBaseListV

    ''' <summary>
    ''' Backing value for ListVPanel; the setter also shows or hides the search panel.
    ''' </summary>
    Private mvarListVPanel As Boolean = False
    Private mvarButtons As String = "CLOSE;NEW"
    ''' <summary>
    ''' Current filter, replaced by the filter form's OK event; when it is Nothing the filter button
    ''' is hidden and the query is not narrowed.
    ''' </summary>
    Private mvarFiltr As CBaseFiltr
    ''' <summary>
    ''' Built by FiltrSecurity on its first call and reused afterwards.
    ''' </summary>
    Private mvarFiltrSecurity As CFiltrSecurityRole

    ''' <summary>
    ''' Filled on the first call to PVGetUserSecurityRole and never reset in this class.
    ''' </summary>
    Private mvarUserSecurityRole As CUserSecurityRole

    ''' <summary>
    ''' Set by Show or ShowDialog; the CLOSE and OK commands read it to choose between minimizing
    ''' with events and closing with a collected selection.
    ''' </summary>
    Public Enum eShowType
        Dialog = 0
        Normal = 1
    End Enum

    ''' <summary>
    ''' Selects which overridable help-topic function PVGetHelpTopic calls.
    ''' </summary>
    Protected Enum eHelpTopicType
        Form = 1
        ErrorDelete = 2
    End Enum


    Protected mvarShowType As eShowType

    ''' <summary>
    ''' Checked before the NEW, OPEN and DELETE commands run and by PVKlawisze for button states;
    ''' ShowDialog clears the first two.
    ''' </summary>
    Protected PVAllowNew As Boolean = True
    Protected PVAllowOpen As Boolean = True
    Protected PVAllowDelete As Boolean = True

    ''' <summary>
    ''' Filled only by the OK command in dialog mode, in ListView selection order, and cleared by
    ''' CLOSE; SelectedDbObject holds the first entry of the same pass.
    ''' </summary>
    Public SelectedDbObjects As New List(Of CBaseDbObject)
    Public SelectedDbObject As CBaseDbObject
    ''' <summary>
    ''' Copied to ListV.MultiSelect at the start of each RefreshListV, so a change takes effect on
    ''' the next refresh.
    ''' </summary>
    Public Multiselect As Boolean = False

    ''' <summary>
    ''' Raised for close, OK, added-item and end-of-fill notifications, both for this form's own
    ''' actions and when passing on events from child forms.
    ''' </summary>
    Public Event PVFormEvent(sender As Form, e As CFormEvent)


    ''' <summary>
    ''' Shows the form modelessly as an MDI child of the application's main window when ObjApp
    ''' exists; unlike ShowDialog it does not call RefreshListV, so the caller must fill the list.
    ''' </summary>
    Public Sub Show()

        mvarShowType = eShowType.Normal
        If Me.DesignMode Then
            MyBase.Show()
        Else
            If Not IsNothing(ObjApp) Then
                Me.MdiParent = ObjApp.FrmMdi
            End If
            MyBase.Show()
        End If

    End Sub

    ''' <summary>
    ''' Runs the form as a modal picker: Enter and Esc map to OK and Close with dialog results,
    ''' adding and opening are switched off, and the list is filled before the modal loop starts.
    ''' </summary>
    Public Shadows Function ShowDialog(owner As IWin32Window) As DialogResult
        mvarShowType = eShowType.Dialog
        Me.AcceptButton = BtOk
        ' Because the button carries a DialogResult, the modal loop ends after its Click handler
        ' returns, so the OK command has already stored the selection when the caller reads
        ' SelectedDbObjects.
        Me.BtOk.DialogResult = DialogResult.OK
        Me.CancelButton = BtClose
        Me.BtClose.DialogResult = DialogResult.Cancel

        Me.PVAllowNew = False
        Me.PVAllowOpen = False

        Call RefreshListV()
        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' Maps the topic kind to the overridable functions; any unknown value falls back to the form
    ''' topic.
    ''' </summary>
    Protected Function PVGetHelpTopic(Optional lHelpTopicType As eHelpTopicType = eHelpTopicType.Form) As String

        Select Case lHelpTopicType
            Case eHelpTopicType.Form
                Return PVGetHelpTopicForm()
            Case eHelpTopicType.ErrorDelete
                Return PVGetHelpTopicErrDelete()
            Case Else
                Return PVGetHelpTopicForm()
        End Select

    End Function

    ''' <summary>
    ''' The default topic is the form's Name, so each derived form gets its own topic unless it
    ''' overrides this.
    ''' </summary>
    Protected Overridable Function PVGetHelpTopicForm() As String
        Return Me.Name
    End Function

    Protected Overridable Function PVGetHelpTopicErrDelete() As String
        Return "ErrorBaseListVDelete"
    End Function


    ''' <summary>
    ''' Hook called at the start of every RefreshListV, before the query is built.
    ''' </summary>
    Protected Overridable Sub PVBeforeFillListV()

    End Sub

    ''' <summary>
    ''' Role checked for every command permission; the base returns an administrator role, so
    ''' derived forms override this to name their own role.
    ''' </summary>
    Protected Overridable Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(CSecurityRoles.eRoleValue.Admin, "Administrator", "")
    End Function

    ''' <summary>
    ''' Looks up the user's rights for the role once and caches them. If there is no role or the
    ''' lookup returns Nothing, an empty CUserSecurityRole is cached instead, so callers can read
    ''' its Allow flags without a null check.
    ''' </summary>
    Protected Function PVGetUserSecurityRole() As CUserSecurityRole
        If Not IsNothing(mvarUserSecurityRole) Then
            Return mvarUserSecurityRole
        Else
            Dim objSecurityRole As CSecurityRole
            objSecurityRole = PVGetSecurityRole()
            If Not IsNothing(objSecurityRole) Then
                mvarUserSecurityRole = ObjApp.Db.CurrentUser.GetUserSecurityRole(objSecurityRole.RoleValue)
            End If

            If IsNothing(mvarUserSecurityRole) Then
                mvarUserSecurityRole = New CUserSecurityRole()
            End If
            Return mvarUserSecurityRole
        End If
    End Function

    ''' <summary>
    ''' Asks the current user directly for a right on the role, accepting any scope; returns False
    ''' when no role is defined.
    ''' </summary>
    Private Function HaveRoleRight(ByVal lUserRoleRight As CUserSecurityRole.eRoleType) As Boolean
        Dim bResult As Boolean = False
        Dim objSecurityRole As CSecurityRole = PVGetSecurityRole()
        If Not IsNothing(objSecurityRole) Then
            bResult = ObjApp.Db.CurrentUser.HaveSecurityRole(objSecurityRole.RoleValue, lUserRoleRight, CUserSecurityRole.eRoleApply.Any)
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Central dispatcher keyed by the Tag text of buttons and menu items. Each command first
    ''' checks its PVAllow flag, then the user's role right, and shows a rights message when the
    ''' right is missing.
    ''' </summary>
    Protected Overridable Sub PVButtonClick(lStrButtonTag As String)

        ' In MDI mode a command is ignored unless this form is the active MDI child.
        If mvarShowType = eShowType.Normal AndAlso (Not Object.Equals(Me, MdiParent.ActiveMdiChild)) Then Exit Sub

        Select Case lStrButtonTag
            '---------------- Dodawanie nowego elementu ---------------------------------------------------------------
            Case "NEW"
                If Me.PVAllowNew = False Then Exit Sub
                If PVGetUserSecurityRole().AllowAdd = CApp.YesNo.Yes Then
                    ' A new record is requested by passing a tag built from 0 instead of a row's
                    ' tag; the editor form is shown only when the derived form returns an object.
                    Dim objItem As CBaseDbObject = PVGetDbItem(New CTag(0))
                    ' Assigning through FrmDbItem stores the form in a WithEvents field, so its
                    ' close and added-item events reach fItem_PVFormEvent.
                    Me.FrmDbItem = PVGetFormDbItem()
                    If Not IsNothing(objItem) Then
                        Me.FrmDbItem.Item = objItem
                        Me.FrmDbItem.Show()
                        Me.FrmDbItem.PVSetFocus("DEFAULT")
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
                '---------------- Otwieranie  ----------------------------------------------------------------------------
            Case "OPEN"
                If Me.PVAllowOpen = False Then Exit Sub
                If PVGetUserSecurityRole().AllowUpdate = CApp.YesNo.Yes Then
                    If ListV.SelectedItems.Count > 0 Then
                        ' The editor works on the first selected row even when more rows are
                        ' selected.
                        Dim objItem As CBaseDbObject = PVGetDbItem(ListV.SelectedItems(0).Tag)

                        Me.FrmDbItem = PVGetFormDbItem()
                        If Not IsNothing(objItem) Then
                            Me.FrmDbItem.Item = objItem
                            Me.FrmDbItem.Show()
                            Me.FrmDbItem.PVSetFocus("DEFAULT")
                        End If
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
                '---------------- Usowanie z bazy danych ----------------------------------------------------------------------
            Case "DELETE"
                If Me.PVAllowDelete = False Then Exit Sub
                If PVGetUserSecurityRole().AllowDelete = CApp.YesNo.Yes Then
                    Dim objMsgBoxResult As MsgBoxResult
                    ' The confirmation defaults to the second button (No), so pressing Enter does
                    ' not delete.
                    objMsgBoxResult = MsgBox("Usunąć: " & ListV.SelectedItems(0).Text & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie")
                    If objMsgBoxResult = MsgBoxResult.Yes Then
                        Dim objItem As CBaseDbObject = PVGetDbItem(ListV.SelectedItems(0).Tag)
                        If Not IsNothing(objItem) Then
                            Dim objRet As CRet

                            ' Delete runs inside the object's transaction: on success it is
                            ' committed and the list reloaded; on failure it is rolled back and an
                            ' error box with the delete help topic is shown, and the list is left
                            ' as it was.
                            objItem.BeginTrans()

                            objRet = objItem.Delete()
                            If objRet.BResult Then
                                objItem.CommitTrans()
                                Call RefreshListV()
                            Else
                                objItem.RollbackTrans()
                                Me.PVMessageBox("Nie można usunąć", "Usuwanie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, PVGetHelpTopicErrDelete())
                            End If
                        End If
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case "FILTR"
                If PVGetUserSecurityRole().AllowView = CApp.YesNo.Yes Then
                    ' The filter form edits the current Filtr object; its OK event later replaces
                    ' Filtr and reloads the list.
                    Me.FrmFiltr = PVGetFormFiltr()
                    If Not IsNothing(Me.FrmFiltr) Then
                        Me.FrmFiltr.Item = Me.Filtr
                        Me.FrmFiltr.Show()
                        Me.FrmFiltr.PVSetFocus("DEFAULT")
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If

            Case "CLOSE"
                ' Clearing the selection first means a dialog left with Close reports no chosen
                ' objects.
                Me.SelectedDbObject = Nothing
                Me.SelectedDbObjects.Clear()
                Select Case mvarShowType
                    Case eShowType.Dialog
                        Me.Close()
                    Case eShowType.Normal
                        ' In MDI mode the form is minimized rather than closed so it can be
                        ' reused; the Activated handler restores it.
                        Me.WindowState = FormWindowState.Minimized
                        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
                End Select
            Case "OK"
                Select Case mvarShowType
                    Case eShowType.Normal
                        ' In MDI mode OK hands the first selected object to listeners and
                        ' minimizes the form, so it acts as a lookup window.
                        Dim objItem As CBaseDbObject = PVGetDbItem(ListV.SelectedItems(0).Tag)
                        If Not IsNothing(objItem) Then
                            RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, objItem))
                            Me.WindowState = FormWindowState.Minimized
                        End If
                    Case eShowType.Dialog
                        ' Rebuilds the selection from scratch on each OK; with one selected row,
                        ' SelectedDbObject and the single list entry are the same object.
                        Me.SelectedDbObject = Nothing
                        Me.SelectedDbObjects.Clear()
                        For Each objItemX As ListViewItem In ListV.SelectedItems
                            Dim objBaseDbItem As CBaseDbObject
                            objBaseDbItem = PVGetDbItem(objItemX.Tag)
                            If Me.SelectedDbObjects.Count = 0 Then Me.SelectedDbObject = objBaseDbItem
                            Me.SelectedDbObjects.Add(objBaseDbItem)
                        Next
                End Select
        End Select


    End Sub

    Public Overridable Function PVMessageBox(lText As String, lCaption As Object, lButtons As MessageBoxButtons,
                                        lIcon As MessageBoxIcon, Optional lDefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                        Optional lHelpTopic As String = "") As MsgBoxResult

        ' With no help topic this is a plain message box. With a topic the buttons are forced to
        ' OK and a Help button opens "<topic>.html" inside torlerel.chm in the startup folder.
        Select Case lHelpTopic
            Case ""
                Return MessageBox.Show(lText, lCaption, lButtons, lIcon, lDefaultButton)
        End Select

        Dim strHelpPath As String

        ' The help file is looked up next to the executable, not in the working directory.
        strHelpPath = System.Windows.Forms.Application.StartupPath & "\torlerel.chm"
        Return MessageBox.Show(lText, lCaption, MessageBoxButtons.OK, lIcon, lDefaultButton, 0, strHelpPath, lHelpTopic & ".html")

    End Function


    ''' <summary>
    ''' Converts a row tag into a database object; the base returns Nothing, which makes NEW, OPEN
    ''' and DELETE do nothing until a derived form overrides it.
    ''' </summary>
    Protected Overridable Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Return Nothing
    End Function

    ''' <summary>
    ''' Editor form used by NEW and OPEN; the base returns Nothing.
    ''' </summary>
    Protected Overridable Function PVGetFormDbItem() As frmBaseDbItem
        Return Nothing
    End Function

    Protected Overridable Function PVGetFormFiltr() As frmBaseItem
        Return Nothing
    End Function


    ''' <summary>
    ''' The default row mapping expects the query to return Nazwa, Opis and Id columns. The CTag
    ''' holding Id is what PVGetDbItem and SetFocusItem(Integer) later read back, so overrides must
    ''' keep setting a CTag.
    ''' </summary>
    Protected Overridable Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, lObjRow As DataRow)

        lObjListVItem.Text = lObjRow("Nazwa")
        lObjListVItem.SubItems.Add(lObjRow("Opis"))
        lObjListVItem.Tag = New CTag(lObjRow("Id"))

    End Sub
    ''' <summary>
    ''' Recomputes button and menu enabled states from the selection; runs after every refresh and
    ''' selection change. With two rows selected, OK is enabled but Open and Delete are not.
    ''' </summary>
    Protected Overridable Sub PVKlawisze()

        BtFiltr.Visible = Not IsNothing(Filtr)

        BtOk.Enabled = ListV.SelectedItems.Count >= 1
        BtNew.Enabled = PVAllowNew
        BtOpen.Enabled = (ListV.SelectedItems.Count = 1) And PVAllowOpen
        BtDelete.Enabled = (ListV.SelectedItems.Count = 1) And PVAllowDelete

        ' Menu items mirror their buttons so both entry points obey the same rules.
        CtxMnuStripNew.Enabled = BtNew.Enabled
        CtxMnuStripOpen.Enabled = BtOpen.Enabled
        CtxMnuStripDelete.Enabled = BtDelete.Enabled

    End Sub
    Private Sub PVRaiseFormEvent(ByVal sender As Form, ByVal e As CFormEvent)
        RaiseEvent PVFormEvent(sender, e)
    End Sub

    ''' <summary>
    ''' Single path from every input source into the overridable dispatcher.
    ''' </summary>
    Private Sub RaiseButtonClick(lStrButtonTag As String)
        PVButtonClick(lStrButtonTag)
    End Sub

    ''' <summary>
    ''' Buttons are wired here rather than with Handles so their Tag strings route through Bt_Click;
    ''' the Closed handler removes the same handlers.
    ''' </summary>
    Private Sub frmBaseListV_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        AddHandler BtOk.Click, AddressOf Bt_Click
        AddHandler BtNew.Click, AddressOf Bt_Click
        AddHandler BtOpen.Click, AddressOf Bt_Click
        AddHandler BtDelete.Click, AddressOf Bt_Click
        AddHandler BtClose.Click, AddressOf Bt_Click
        AddHandler BtFiltr.Click, AddressOf Bt_Click
        AddHandler BtPrint.Click, AddressOf Bt_Click

        ' Derived forms that override PVOnFormLoad must call the base version to keep the context
        ' menu wired.
        Call Me.PVOnFormLoad()
    End Sub

    Private Sub frmBaseListV_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        RemoveHandler BtOk.Click, AddressOf Bt_Click
        RemoveHandler BtNew.Click, AddressOf Bt_Click
        RemoveHandler BtOpen.Click, AddressOf Bt_Click
        RemoveHandler BtDelete.Click, AddressOf Bt_Click
        RemoveHandler BtClose.Click, AddressOf Bt_Click
        RemoveHandler BtFiltr.Click, AddressOf Bt_Click
        RemoveHandler BtPrint.Click, AddressOf Bt_Click

        ' Listeners get a close event both when the form really closes and when it is minimized.
        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
    End Sub

    ''' <summary>
    ''' The button's Tag must hold the command text, such as "NEW" or "OK".
    ''' </summary>
    Protected Sub Bt_Click(sender As Object, e As System.EventArgs)
        Dim objBt As Button = sender
        RaiseButtonClick(objBt.Tag)
    End Sub

    Private Sub CtxMnuStrip_Click(sender As Object, e As System.EventArgs)
        Dim objMnuItem As ToolStripItem = sender
        RaiseButtonClick(objMnuItem.Tag)
    End Sub

    ''' <summary>
    ''' Lets derived forms adjust menu items, for example with PVSetEnabledToolStripItem, just
    ''' before the context menu opens.
    ''' </summary>
    Private Sub BaseCtxMnuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        PVOnBaseCtxMnuStripOpening(sender)
    End Sub
    Protected Overridable Sub PVOnFormLoad()
        AddHandler Me.BaseCtxMnuStrip.Opening, AddressOf BaseCtxMnuStrip_Opening
        AddHandler Me.CtxMnuStripNew.Click, AddressOf CtxMnuStrip_Click
        AddHandler Me.CtxMnuStripOpen.Click, AddressOf CtxMnuStrip_Click
        AddHandler Me.CtxMnuStripDelete.Click, AddressOf CtxMnuStrip_Click
    End Sub

    Protected Overridable Sub PVOnBaseCtxMnuStripOpening(lObjItem As ContextMenuStrip)
    End Sub

    ''' <summary>
    ''' Adds a caller-built item and routes its clicks to the dispatcher by its Tag.
    ''' </summary>
    Protected Overridable Sub PVAddStripMenuItem(lObjCtxMnuStrip As ContextMenuStrip, lObjItem As ToolStripItem)
        lObjCtxMnuStrip.Items.Add(lObjItem)
        AddHandler lObjItem.Click, AddressOf CtxMnuStrip_Click
    End Sub

    ''' <summary>
    ''' Builds a menu item whose click sends lStrTag to PVButtonClick; the text "-" makes a
    ''' separator instead, which gets no tag or handler.
    ''' </summary>
    Protected Overridable Sub PVAddStripMenuItem(lObjCtxMnuStrip As ContextMenuStrip, lStrText As String, lStrTag As String, Optional lObjImage As Image = Nothing)
        Dim objToolStripItem As ToolStripItem = Nothing

        Select Case lStrText
            Case "-"
                objToolStripItem = New ToolStripSeparator()
            Case Else
                objToolStripItem = New ToolStripMenuItem()
                objToolStripItem.Text = lStrText
                objToolStripItem.Tag = lStrTag
                If Not IsNothing(lObjImage) Then
                    objToolStripItem.Image = lObjImage
                End If
                AddHandler objToolStripItem.Click, AddressOf CtxMnuStrip_Click
        End Select
        lObjCtxMnuStrip.Items.Add(objToolStripItem)
    End Sub


    ''' <summary>
    ''' Finds the first item whose Tag matches the given tag ignoring case and sets its Enabled
    ''' state; items without a Tag are skipped, and a tag with no match changes nothing.
    ''' </summary>
    Protected Sub PVSetEnabledToolStripItem(lObjCtxMnuStrip As ContextMenuStrip, lStrToolStripItemTag As String, lBEnabled As Boolean)

        For Each objItem As ToolStripItem In lObjCtxMnuStrip.Items
            If Not IsNothing(objItem.Tag) Then
                If UCase(objItem.Tag) = UCase(lStrToolStripItemTag) Then
                    objItem.Enabled = lBEnabled
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same matching rule as PVSetEnabledToolStripItem, applied to Visible.
    ''' </summary>
    Protected Sub PVSetVisibleToolStripItem(lObjCtxMnuStrip As ContextMenuStrip, lStrToolStripItemTag As String, lBVisible As Boolean)

        For Each objItem As ToolStripItem In lObjCtxMnuStrip.Items
            If Not IsNothing(objItem.Tag) Then
                If UCase(objItem.Tag) = UCase(lStrToolStripItemTag) Then
                    objItem.Visible = lBVisible
                    Exit For
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Restores a minimized form when it is reactivated, which pairs with CLOSE and OK minimizing
    ''' the form in MDI mode.
    ''' </summary>
    Private Sub frmBaseListV_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated

        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            ListV.Focus()
        End If

    End Sub
    <Browsable(False)>
    Public Property ListVPanel As Boolean
        Get
            Return mvarListVPanel
        End Get
        Set(value As Boolean)
            mvarListVPanel = value
            PanelLstVAddIn.Visible = value
        End Set
    End Property


    ''' <summary>
    ''' Query text for the list, set by derived forms or in the designer.
    ''' </summary>
    Private mvarSqlCommandText As String = ""
    <Browsable(True)> _
    Public Property SqlCommandText() As String
        Get
            Return mvarSqlCommandText
        End Get
        Set(value As String)
            mvarSqlCommandText = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh command object from SqlCommandText on each refresh, so filters applied to it
    ''' do not pile up between refreshes.
    ''' </summary>
    Protected Overridable Function SqlCommand() As CSqlCommand
        Dim objSqlCommand As New CSqlCommand

        objSqlCommand.Command = SqlCommandText

        Return objSqlCommand
    End Function

    Private mvarSqlCommand As New CSqlCommand

    <Browsable(False)> _
    Public Overridable Property Filtr() As CBaseFiltr
        Get
            Return mvarFiltr
        End Get
        Set(value As CBaseFiltr)
            mvarFiltr = value
        End Set
    End Property
    ''' <summary>
    ''' Builds the security filter once from the user's view and all-users rights and the current
    ''' user, then reuses it on every refresh.
    ''' </summary>
    Public Overridable Function FiltrSecurity() As CFiltrSecurityRole
        If Not IsNothing(mvarFiltrSecurity) Then
            Return mvarFiltrSecurity
        Else
            Dim objUserSecurityRole As CUserSecurityRole = PVGetUserSecurityRole()
            mvarFiltrSecurity = New CFiltrSecurityRole(objUserSecurityRole.AllowView = CApp.YesNo.Yes, objUserSecurityRole.AllUsers = CApp.YesNo.Yes, ObjApp.CurrentUser)
            Return mvarFiltrSecurity
        End If
    End Function


    ''' <summary>
    ''' Typing in the list opens the search panel with the typed character as the start of the
    ''' search text; setting Handled stops the list's own type-ahead.
    ''' </summary>
    Private Sub ListV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListV.KeyPress
        e.Handled = True
        ListVPanel = True
        txtFind.Text = e.KeyChar
        txtFind.Focus()
        ' The caret goes after the seeded character so further typing appends to it.
        txtFind.SelectionStart = Len(txtFind.Text)
    End Sub

    ''' <summary>
    ''' Leaving the search box hides the panel and gives Enter back to the OK button, undoing
    ''' txtFind_Enter.
    ''' </summary>
    Private Sub txtFind_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.Leave
        ListVPanel = False
        Me.AcceptButton = BtOk
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        Select Case e.KeyCode
            ' Enter searches from just after the current selection; a match moves focus to the
            ' list, which hides the panel through txtFind_Leave.
            Case Keys.Enter
                e.Handled = True
                FindInLstV(txtFind.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Case-insensitive substring search over each row's text and sub-items, starting just after
    ''' the first selected row and running forward to the end without wrapping. With five rows and
    ''' row 1 selected, rows 2 to 4 are checked; if none matches, the form beeps and the selection
    ''' stays.
    ''' </summary>
    Private Sub FindInLstV(ByVal lStrText As String)
        Dim objSubItem As ListViewItem.ListViewSubItem
        Dim objListViewItem As ListViewItem
        Dim i As Integer
        Dim bFOUND As Boolean = False

        ' An empty list or a blank search only beeps.
        If ListV.Items.Count = 0 Or Trim(lStrText) = "" Then
            Beep()
            Exit Sub
        Else
            If ListV.SelectedItems.Count = 0 Then
                ' With nothing selected, the first row is selected so the search begins after it,
                ' at row 1.
                ListV.Items.Item(0).Selected = True
            End If
        End If
        Me.Cursor = Cursors.WaitCursor   'wait style cursor

        For i = ListV.SelectedItems.Item(0).Index + 1 To ListV.Items.Count - 1
            objListViewItem = ListV.Items.Item(i)

            If Not InStr(UCase(objListViewItem.Text), UCase(lStrText)) > 0 Then
                For Each objSubItem In objListViewItem.SubItems
                    If InStr(UCase(objSubItem.Text), UCase(lStrText)) > 0 Then
                        bFOUND = True
                        Exit For
                    End If
                Next
            Else
                bFOUND = True
            End If

            If bFOUND Then
                objListViewItem.EnsureVisible()
                objListViewItem.Selected = True
                objListViewItem.Focused = True
                ListV.Focus()
                Exit For
            End If
        Next
        If Not bFOUND Then Beep()
        Me.Cursor = Cursors.Default    'default style cursor
    End Sub


    Private Sub ListV_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Reloads the list in order: hook, query assembly, fetch, repopulation, notification, then
    ''' button states. Any error during the fetch or fill is shown in a message box, and PVKlawisze
    ''' still runs.
    ''' </summary>
    Public Overridable Sub RefreshListV(Optional ByVal lStrSqlCommandText As String = "", Optional ByVal lIntImageIndex As Integer = 0)
        Dim dtbDbView As New DataTable
        Dim objSqlCommand As SqlClient.SqlCommand
        Dim objRow As DataRow
        Dim objListViewItem As ListViewItem
        Dim strOrderBy As String = ""
        Dim lObjSqlCommand As New CSqlCommand

        Call Me.PVBeforeFillListV()

        Try
            ListV.MultiSelect = Multiselect
            objSqlCommand = ObjApp.db.CreateCommand
            ' The user filter amends the command first, then the security filter.
            lObjSqlCommand = SqlCommand()
            If Not IsNothing(Filtr) Then
                Filtr.UpdateSqlCommand(lObjSqlCommand)
            End If
            If Not IsNothing(FiltrSecurity) Then
                FiltrSecurity.UpdateSqlCommand(lObjSqlCommand)
            End If
            ' Transfers the assembled query into the database command that GetDataTable runs.
            lObjSqlCommand.PrepareSqlCommand(objSqlCommand)

            dtbDbView = ObjApp.db.GetDataTable(objSqlCommand)

            ListV.SuspendLayout()
            Try
                ' Old rows are cleared only after the data has arrived, so a failed query leaves
                ' the previous rows showing.
                ListV.Items.Clear()

                For Each objRow In dtbDbView.Rows
                    objListViewItem = New ListViewItem
                    Call PVFillListVItem(objListViewItem, objRow)
                    ListV.Items.Add(objListViewItem)
                    ' Every row gets the same state image, given by lIntImageIndex and 0 by
                    ' default.
                    objListViewItem.StateImageIndex = lIntImageIndex
                Next
            Finally
                ' Finally keeps layout resumed even when a row mapping throws.
                ListV.ResumeLayout()
            End Try
            ListV.Focus()

            ' Listeners hear that filling is complete only on success; the event is skipped on
            ' error.
            Call PVRaiseFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_END_FILL_LISTV))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the child forms' PVFormEvent reaches the handlers below; assigning
    ''' another form moves the subscription with it.
    ''' </summary>
    Private WithEvents fDbItem As frmBaseDbItem
    Private WithEvents fFiltr As frmBaseItem

    Public Property FrmDbItem() As frmBaseDbItem
        Get
            Return fDbItem
        End Get
        Set(lfDbItem As frmBaseDbItem)
            fDbItem = lfDbItem
        End Set
    End Property

    Public Property FrmFiltr() As frmBaseItem
        Get
            Return fFiltr
        End Get
        Set(lfFiltr As frmBaseItem)
            fFiltr = lfFiltr
        End Set
    End Property
    ''' <summary>
    ''' Handles the editor form's events. On close the reference is dropped; when an item is added,
    ''' the list is reloaded first so the new row exists, then that row is selected by its Id and
    ''' the event is passed on to this form's listeners.
    ''' </summary>
    Private Sub fItem_PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent) Handles fDbItem.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                If fDbItem IsNot Nothing Then
                    fDbItem = Nothing
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                Call Me.RefreshListV()
                Dim objItem As CBaseDbObject = e.Item
                Call SetFocusItem(objItem.Id)
                Call PVRaiseFormEvent(Me, New CFormEvent(e.Event, objItem))
        End Select

    End Sub
    ''' <summary>
    ''' Selects the first row whose main text equals the given string exactly, with case counting.
    ''' </summary>
    Public Sub SetFocusItem(ByVal lStrText As String)
        Dim objListViewItem As ListViewItem

        For Each objListViewItem In ListV.Items
            If objListViewItem.Text = lStrText Then
                objListViewItem.EnsureVisible()
                objListViewItem.Selected = True
                objListViewItem.Focused = True
                ListV.Focus()
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Selects the first row whose CTag Id equals the given id; every row Tag must be a CTag for
    ''' the cast to succeed.
    ''' </summary>
    Public Sub SetFocusItem(ByVal lIntId As Integer)
        Dim objListViewItem As ListViewItem

        For Each objListViewItem In ListV.Items
            If CType(objListViewItem.Tag, CTag).Id = lIntId Then
                objListViewItem.EnsureVisible()
                objListViewItem.Selected = True
                objListViewItem.Focused = True
                ListV.Focus()
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Minimizing counts as closing for listeners, matching the CLOSE command in MDI mode.
    ''' </summary>
    Private Sub frmBaseListV_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then
            RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
        End If

    End Sub
    ''' <summary>
    ''' Enter in the search box must run the search, so the OK button stops being the accept button
    ''' while the box has focus.
    ''' </summary>
    Private Sub txtFind_Enter(sender As Object, e As EventArgs) Handles txtFind.Enter
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Brings the form forward for keyboard use: shows and restores it and, if nothing is selected,
    ''' selects the first row.
    ''' </summary>
    Public Sub SetFocus()
        If Not Me.Visible Then
            Me.Show()
        End If

        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

        If ListV.SelectedItems.Count = 0 And ListV.Items.Count > 0 Then
            ListV.Items(0).EnsureVisible()
            ListV.Items(0).Focused = True
            ListV.Items(0).Selected = True
            ListV.Focus()
        Else
            ListV.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Keeps the window caption and the title label in step.
    ''' </summary>
    Public Sub SetText(ByVal lStrText As String)
        Me.Text = lStrText
        lblTitle.Text = lStrText
    End Sub

    ''' <summary>
    ''' Lets other code send events to this form's listeners.
    ''' </summary>
    Public Sub RaisePVFormEvent(ByVal sender As Form, ByVal e As CFormEvent)
        RaiseEvent PVFormEvent(sender, e)
    End Sub

    ''' <summary>
    ''' A double-click opens the row only when exactly one is selected, and it goes through the same
    ''' OPEN checks as the button.
    ''' </summary>
    Private Sub ListV_DoubleClick(sender As Object, e As EventArgs) Handles ListV.DoubleClick
        Dim objListView As ListView = sender
        If objListView.SelectedItems.Count = 1 Then
            RaiseButtonClick("OPEN")
        End If
    End Sub

    ''' <summary>
    ''' Each header click sorts by that column using a new sorter; assigning ListViewItemSorter
    ''' sorts the items at once. A single selected row is then scrolled back into view.
    ''' </summary>
    Private Sub ListV_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListV.ColumnClick

        Dim objItemSorter As New CListVItemSorter
        objItemSorter.ColumnIndex = e.Column
        Me.Cursor = Cursors.WaitCursor
        ListV.SuspendLayout()
        ListV.ListViewItemSorter = objItemSorter
        ListV.ResumeLayout()
        If ListV.SelectedItems.Count = 1 Then
            With ListV.SelectedItems(0)
                .EnsureVisible()
                .Selected = True
                .Focused = True
                ListV.Focus()
            End With
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles the filter form: close drops the reference, and OK replaces Filtr with the returned
    ''' filter and reloads the list under a wait cursor.
    ''' </summary>
    Private Sub fFiltr_PVFormEvent(sender As Form, e As CFormEvent) Handles fFiltr.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                If fFiltr IsNot Nothing Then
                    fFiltr = Nothing
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim objItem As CBaseFiltr = e.Item
                Me.Filtr = objItem
                Cursor.Current = Cursors.WaitCursor
                Call Me.RefreshListV()
                Cursor.Current = Cursors.Default

        End Select
    End Sub

End Class
