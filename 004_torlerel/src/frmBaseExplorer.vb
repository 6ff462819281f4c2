' Provides an abstract MDI explorer form in which a tree drives a list: selecting a node loads its
' children into the tree on first selection and refills the list from data tables that derived
' forms supply through overridable hooks. Toolbar buttons, context-menu items, double-clicks and
' Enter/Escape keys all go through PVOnCommandClick. That method turns "OK" and "CLOSE" into
' PVFormEvent notifications and forwards every other tag as PVCommandClick. Window bounds and the
' left panel width are stored per form name under the current user's registry. Typing a letter or
' digit in the list opens a find box that searches forward from the selection.
Imports Microsoft.Win32

Public MustInherit Class frmBaseExplorer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form becomes an MDI child only when ObjApp is set; PVOnCommandClick reads
        ' Me.MdiParent.ActiveMdiChild, so commands depend on this assignment having happened.
        If Not IsNothing(ObjApp) Then
            Me.MdiParent = ObjApp.FrmMdi
        End If
    End Sub

    ''' <summary>
    ''' Derived forms must implement this to supply their CSecurityRole.
    ''' </summary>
    Protected MustOverride Function PVGetSecurityRole() As CSecurityRole

#Region "Define Event PVCommandClick"
    ''' <summary>
    ''' Raised for every command tag other than "OK" and "CLOSE", so subscribers handle
    ''' form-specific buttons such as "INSERT" or "DELETE".
    ''' </summary>
    Public Event PVCommandClick(ByVal sender As Object, ByVal lStrTag As String)
#End Region
#Region "Define Event PVFormEvent"
    ''' <summary>
    ''' Carries OK and CLOSE notifications, usually with the chosen CBaseDbObject, to whoever opened
    ''' the explorer.
    ''' </summary>
    Public Event PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent)
#End Region

    '***************************************************************************
    '***************************************************************************
    Public Sub FormClosingEventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Bounds are saved only while the window is in its normal state and resizable; otherwise
        ' the stored values would be the minimized or maximized bounds.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then Me.FormSizeSave()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Sub FormSizeSave()
        Dim lObjReg As New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lObjRet As New CRet


        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            Try
                ' Values go under SOFTWARE\<company>\<product>\Forms\<form name>, so each form
                ' class keeps its own position, and two instances of the same form share one
                ' entry.
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", Me.Left, RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", Me.Top, RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", Me.Width, RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", Me.Height, RegistryValueKind.String)
                ' The panel width is saved only after all four form bounds have been written; an
                ' exception in any write skips the rest, and the empty Catch hides it.
                Me.FormSizeControlsSave()
            Catch ex As Exception
            Finally
            End Try
        End If

        lObjReg = Nothing
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Sub FormSizeRestore()
        Dim lObjReg As New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lIntTop As Integer = 0
        Dim lIntLeft As Integer = 0
        Dim lIntWidth As Integer = 0
        Dim lIntHeight As Integer = 0

        ' Restores only in the same state in which FormSizeSave writes, so saved normal-state
        ' bounds are never applied to a maximized or minimized window.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            Try
                ' Layout is suspended so the four bound changes and the panel width are applied
                ' together, and Finally resumes it even when a read fails.
                Me.SuspendLayout()

                ' 0 is passed as the fallback; together with the > 0 test, a missing or
                ' non-positive stored value leaves the current bound as it is. For example, a
                ' saved Left of -8 is not restored.
                lIntLeft = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", 0)
                If lIntLeft > 0 Then Me.Left = lIntLeft

                lIntTop = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", 0)
                If lIntTop > 0 Then Me.Top = lIntTop

                lIntWidth = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", 0)
                If lIntWidth > 0 Then Me.Width = lIntWidth

                lIntHeight = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", 0)
                If lIntHeight > 0 Then Me.Height = lIntHeight
                ' The panel width is restored last, after the form width it must fit inside has
                ' been set.
                Me.FormSizeControlsRestore()
            Catch ex As Exception
            Finally
                Me.ResumeLayout()
            End Try
        End If


        lObjReg = Nothing
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub FormSizeControlsSave()

        Dim lObjReg As New CRegistry(CRegistry.eRegistryTree.CurrenUser)

        Try
            ' The width is stored in a subkey named after the left panel, below the form's own
            ' key, so overrides can add further control keys next to it.
            Dim lObjRet As CRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & Me.PnlLeft.Name, "Width", Me.PnlLeft.Width, RegistryValueKind.String)

        Catch ex As Exception

        End Try

        lObjReg = Nothing

    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub FormSizeControlsRestore()

        Dim lObjReg As New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lIntWidth As Integer = 0

        Try
            lIntWidth = 0
            ' Same > 0 rule as the form bounds: a stored 0 or a missing value keeps the designer
            ' width.
            lIntWidth = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & Me.PnlLeft.Name, "Width", 0)
            If lIntWidth > 0 Then Me.PnlLeft.Width = lIntWidth

        Catch ex As Exception
        End Try

        lObjReg = Nothing

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub frmBaseExplorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lObjCtxMnu As PVContextMenu.CMenuItem

        'Set contextmenu click events
        If Not IsNothing(Me.TreeV.ContextMenu) Then
            For Each lObjCtxMnu In Me.TreeV.ContextMenu.MenuItems
                AddHandler lObjCtxMnu.Click, AddressOf Me.CtxMnu_Click
            Next
        End If
        ' When the list shares the tree's menu, its items are skipped here; wiring them again
        ' would give each item two handlers and run each command twice.
        If Not IsNothing(Me.ListV.ContextMenu) AndAlso Not Object.Equals(Me.ListV.ContextMenu, Me.TreeV.ContextMenu) Then
            For Each lObjCtxMnu In Me.ListV.ContextMenu.MenuItems
                AddHandler lObjCtxMnu.Click, AddressOf Me.CtxMnu_Click
            Next
        End If

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub frmBaseExplorer_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim lObjCtxMnu As PVContextMenu.CMenuItem

        'Remove contextmenu click events
        If Not IsNothing(Me.TreeV.ContextMenu) Then
            ' Handlers are detached before the close notification, so menu objects that outlive
            ' the form no longer call back into it.
            For Each lObjCtxMnu In Me.TreeV.ContextMenu.MenuItems
                RemoveHandler lObjCtxMnu.Click, AddressOf Me.CtxMnu_Click
            Next
        End If
        If Not IsNothing(Me.ListV.ContextMenu) Then
            For Each lObjCtxMnu In Me.ListV.ContextMenu.MenuItems
                RemoveHandler lObjCtxMnu.Click, AddressOf Me.CtxMnu_Click
            Next
        End If

        ' Listeners receive the CLOSE event without a data item when the form is really closed.
        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub OnPVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent)
        ' VB lets only the declaring class raise an event, so derived forms call this method to
        ' raise PVFormEvent.
        RaiseEvent PVFormEvent(sender, e)
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVKlawisze()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Function PVGetTreeVDbItem(ByVal lObjSelectedNode As TreeNode) As CBaseDbObject
        ' The base returns Nothing, so "OK" on the tree does nothing until a derived form maps the
        ' node to its object.
        Return Nothing
    End Function
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Function PVGetListVDbItem(ByVal lObjSelectedItem As ListViewItem) As CBaseDbObject
        ' Same as the tree hook: without an override, "OK" on the list raises no event.
        Return Nothing
    End Function
    '***************************************************************************
    '***************************************************************************
    Protected Sub CtxMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender must be a PVContextMenu.CMenuItem; its Tag is the command string passed on.
        PVOnCommandClick(sender, CType(sender, PVContextMenu.CMenuItem).Tag)
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVOnCommandClick(ByVal sender As Object, ByVal lStrTag As String)
        Dim lObjDbItem As CBaseDbObject
        'sesja by nie wisiala
        System.Windows.Forms.Application.DoEvents()

        'sprawdz czy aktualna sesja jest dla biezacego mdichild
        If Not Object.Equals(Me, Me.MdiParent.ActiveMdiChild) Then
            Exit Sub
        End If

        Select Case lStrTag
            ' "CLOSE" minimizes the form instead of closing it, so the instance can be shown again
            ' through PVSetFocus; the event tells listeners that no item was chosen.
            Case Is = "CLOSE"
                Me.WindowState = FormWindowState.Minimized
                RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, Nothing))

            Case Is = "OK"

                If Not IsNothing(Me.ActiveControl) Then
                    ' The view is chosen from the active control's Tag, so the tree and list must
                    ' carry "TREEV" and "LISTV" as their Tag values for OK to do anything.
                    Select Case CStr(Me.ActiveControl.Tag)
                        Case Is = "TREEV"
                            lObjDbItem = PVGetTreeVDbItem(Me.TreeV.SelectedNode)
                            If Not IsNothing(lObjDbItem) Then
                                ' The order is OK with the item, then minimize, then CLOSE with
                                ' the same item, so listeners first get the selection and then
                                ' learn that the explorer is gone.
                                RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjDbItem))
                                Me.WindowState = FormWindowState.Minimized
                                RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjDbItem))
                            End If
                        Case Is = "LISTV"
                            ' Only the first selected list item is used when several are selected.
                            If Me.ListV.SelectedItems.Count > 0 Then
                                lObjDbItem = PVGetListVDbItem(Me.ListV.SelectedItems(0))
                                If Not IsNothing(lObjDbItem) Then
                                    RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjDbItem))
                                    Me.WindowState = FormWindowState.Minimized
                                    RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjDbItem))
                                End If
                            End If
                    End Select
                End If

            Case Else
                ' Any other tag, for example "INSERT", is passed unchanged to PVCommandClick
                ' subscribers.
                RaiseEvent PVCommandClick(sender, lStrTag)

        End Select

    End Sub
    '***************************************************************************
    '***************************************************************************
    Public Sub PVSetFocus()
        ' Brings back a form hidden or minimized by "CLOSE"; the saved bounds are applied again
        ' each time it is shown in the normal state.
        If Not Me.Visible Then Me.Show()
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        If Not Me.Focused Then Me.Focus()
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then Me.FormSizeRestore()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub TBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        ' Toolbar buttons use the same tag strings as menu items, so both go through the same
        ' dispatch.
        PVOnCommandClick(sender, e.Button.Tag)
    End Sub
    '***************************************************************************
    Protected Sub PVTBarButtonEnabled(ByVal lStrTag As String, ByVal lBEnabled As Boolean)
        Dim lTbrBtn As ToolBarButton

        For Each lTbrBtn In Me.TBar.Buttons
            ' The match is on the exact tag, and every button with that tag is changed.
            If lTbrBtn.Tag = lStrTag Then
                lTbrBtn.Enabled = lBEnabled
            End If
        Next

    End Sub

    '***************************************************************************
    '****** dla kazdego formularza inne btns
    '***************************************************************************
    '0 - OK
    '1 - CLOSE
    '2 - CLOSESEP - oddzielnik
    '3 - INSERT
    '4 - INSERTSEP
    '5 - DELETE
    '6 - DELETESEP
    Private mvarTBButtons As String = "OK;CLOSE;CLOSESEP" ' Local copy

    '***************************************************************************
    Public Property TBButtons() As String
        Get
            'przekazuje wartosc obiektu na zewnatrz
            TBButtons = mvarTBButtons
        End Get
        Set(ByVal Value As String)
            'ustawia wartosc obiektu z zewnątrz
            mvarTBButtons = Value
            ' Visibility is reapplied at once, so setting this property after the toolbar exists
            ' takes effect right away.
            RefreshButtons()
        End Set
    End Property
    '***************************************************************************
    '***************************************************************************
    Private Sub RefreshButtons()
        Dim lTbrBtn As ToolBarButton

        For Each lTbrBtn In Me.TBar.Buttons
            ' Visibility is a substring test on the whole list, so a tag that appears inside a
            ' listed entry also matches. For example, with "OK;CLOSE;INSERTSEP" an "INSERT" button
            ' is shown.
            lTbrBtn.Visible = (InStr(mvarTBButtons, lTbrBtn.Tag) > 0)
        Next
    End Sub

    '***************************************************************************
    '***************************************************************************
    Public Sub PVFillForm()
        Me.TreeV.SuspendLayout()
        ' The selection is cleared before the nodes are removed, and the list is emptied, so no
        ' stale item stays on screen after the reload.
        Me.TreeV.SelectedNode = Nothing
        Me.TreeV.Nodes.Clear()
        Me.ListV.Items.Clear()
        ' Only the root level is loaded here; deeper levels are loaded later by TreeV_AfterSelect.
        PVFillTreeVNodes(Nothing)
        PVKlawisze()
        Me.TreeV.ResumeLayout()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVFillTreeVNode(ByVal lObjNode As TreeNode, ByVal lObjDataRow As DataRow)
        ' This DataRow overload is the one PVFillTreeVNodes calls; the default text is just the
        ' row's ToString, so derived forms override it to show column values and usually set a
        ' CTag in Tag for PVFindTreeNode.
        lObjNode.Text = lObjDataRow.ToString
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVFillTreeVNode(ByVal lObjNode As TreeNode, ByVal lObjDbItem As CBaseDbObject)
        ' Overload for callers that build nodes from a CBaseDbObject instead of a DataRow.
        lObjNode.Text = lObjDbItem.ToString
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Sub PVFillTreeVNodes(ByVal lObjParentNode As TreeNode)
        Dim lObjTreeNode As TreeNode
        Dim lObjTreeNodes As TreeNodeCollection
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow


        ' Nothing means the root collection; otherwise the node's children are refilled.
        If IsNothing(lObjParentNode) Then
            lObjTreeNodes = Me.TreeV.Nodes
        Else
            lObjTreeNodes = lObjParentNode.Nodes
        End If

        ' The collection is cleared before it is queried, so calling this again replaces the
        ' children instead of adding duplicates.
        lObjTreeNodes.Clear()
        lObjDataTable = PVGetTreeVDataTable(lObjParentNode)

        ' A Nothing table, as the base returns, leaves the level empty.
        If Not IsNothing(lObjDataTable) Then
            For Each lObjDataRow In lObjDataTable.Rows
                lObjTreeNode = New TreeNode
                PVFillTreeVNode(lObjTreeNode, lObjDataRow)   'lokalny
                lObjTreeNodes.Add(lObjTreeNode)
            Next
        End If

        PVKlawisze()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Function PVGetTreeVDataTable(ByVal lObjNode As TreeNode) As DataTable
        ' The parent node is Nothing for the root level; derived forms return the rows for that
        ' level.
        Return Nothing
    End Function
    '***************************************************************************
    '***************************************************************************
    Private Sub TreeV_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeV.AfterSelect

        ' Pending messages are handled first so the selection is painted before the possibly slow
        ' reload starts under the wait cursor.
        System.Windows.Forms.Application.DoEvents()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Not IsNothing(e.Node) Then
            ' Children load only when the node has none, so a node that once had children is never
            ' requeried; a node whose query returns no rows is queried again on each selection.
            If e.Node.Nodes.Count = 0 Then PVFillTreeVNodes(e.Node)
            PVFillListV(e.Node)
        Else
            ' With no node selected, the list is emptied so it never shows rows for a deselected
            ' node.
            Me.ListV.Items.Clear()
        End If
        ' Focus is returned to the tree so keyboard navigation continues there after the list has
        ' been rebuilt.
        If Not Me.TreeV.Focused Then Me.TreeV.Focus()
        Me.PVKlawisze()
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub TreeV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeV.Enter
        Me.PVKlawisze()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub TreeV_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeV.MouseDown

        Dim lObjTreeNode As TreeNode

        ' A right click selects the node under the pointer first, so context-menu commands act on
        ' that node.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'ustawienie obecnego treenode dla nacisnietego buttona myszki
            lObjTreeNode = Me.TreeV.GetNodeAt(New Point(e.X, e.Y))
            ' A right click on empty space clears the list and leaves no node selected.
            If IsNothing(lObjTreeNode) Then Me.ListV.Items.Clear()
            Me.TreeV.SelectedNode = lObjTreeNode
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 2 Then
            If Not IsNothing(Me.TreeV.SelectedNode) Then
                ' A left double-click acts as "OK", but PVOnCommandClick chooses the view from
                ' ActiveControl, not from the sender passed here.
                PVOnCommandClick(Me.TreeV, "OK")
            End If

        End If
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVCreateListVColumnsHeaders(ByVal lObjListVColumns As ListView.ColumnHeaderCollection, ByVal lObjSelectedNode As TreeNode)

    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVFillListVItem(ByVal lObjListViewItem As ListViewItem, ByVal lObjDataRow As DataRow)
        ' Default text is the row's ToString; derived forms set the text, the subitems and a CTag
        ' in Tag.
        lObjListViewItem.Text = lObjDataRow.ToString
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Sub PVFillListVItem(ByVal lObjListViewItem As ListViewItem, ByVal lObjDbItem As CBaseDbObject)
        lObjListViewItem.Text = lObjDbItem.ToString
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Overridable Function PVGetListVDataTable(ByVal lObjSelectedNode As TreeNode) As DataTable
        ' The base returns Nothing, which leaves the list empty.
        Return Nothing
    End Function
    '***************************************************************************
    '***************************************************************************
    Protected Sub PVFillListV(ByVal lObjSelectedNode As TreeNode)

        Dim lObjListViewItem As ListViewItem
        Dim lObjDataRow As DataRow
        Dim lObjDataTable As DataTable

        Me.ListV.SuspendLayout()
        Me.ListV.Items.Clear()
        ' Columns are rebuilt for each node, so different nodes can show different layouts.
        Me.ListV.Columns.Clear()
        ' The sorter from an earlier column click is removed so new rows appear in the table's
        ' order rather than being sorted as they are added.
        Me.ListV.ListViewItemSorter = Nothing

        PVCreateListVColumnsHeaders(Me.ListV.Columns, lObjSelectedNode)

        lObjDataTable = PVGetListVDataTable(lObjSelectedNode)
        If Not IsNothing(lObjDataTable) Then
            For Each lObjDataRow In lObjDataTable.Rows
                lObjListViewItem = New ListViewItem
                PVFillListVItem(lObjListViewItem, lObjDataRow)
                Me.ListV.Items.Add(lObjListViewItem)
            Next
        End If


        Me.ListV.ResumeLayout()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.Enter
        ' When the list gains focus with items but no selection, the first item is selected so
        ' Enter and the search have a starting item.
        If (Me.ListV.Items.Count > 0) And (Me.ListV.SelectedItems.Count = 0) Then
            Me.ListV.Items.Item(0).Selected = True
            Me.ListV.Items.Item(0).Focused = True
        End If
        Me.PVKlawisze()
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Function PVFindListViewItem(ByVal lObjTag As CTag) As ListViewItem
        Dim lObjListVItem As ListViewItem
        Dim lObjFinded As ListViewItem = Nothing

        For Each lObjListVItem In Me.ListV.Items
            ' Every item's Tag must hold a CTag; the first item with the same Id is returned, or
            ' Nothing.
            If CType(lObjListVItem.Tag, CTag).Id = lObjTag.Id Then
                lObjFinded = Me.ListV.Items.Item(lObjListVItem.Index)
                Exit For
            Else
            End If
        Next

        PVFindListViewItem = lObjFinded
    End Function
    '***************************************************************************
    '***************************************************************************
    Protected Function PVFindTreeNode(ByVal lObjTag As CTag, ByVal lObjNodes As TreeNodeCollection) As TreeNode
        Dim lObjNode As TreeNode
        Dim lObjFinded As TreeNode = Nothing

        ' Search is depth-first: each node is compared, then its descendants, and the loop stops
        ' at the first match. For example, with a root A that has child B, and a root C, B is
        ' found before C is checked.
        For Each lObjNode In lObjNodes
            If CType(lObjNode.Tag, CTag).Id = lObjTag.Id Then
                lObjFinded = lObjNode
            ElseIf lObjNode.Nodes.Count > 0 Then
                lObjFinded = PVFindTreeNode(lObjTag, lObjNode.Nodes)
            End If
            If Not IsNothing(lObjFinded) Then Exit For
        Next

        PVFindTreeNode = lObjFinded
    End Function
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListV.ColumnClick
        ' A new sorter is built on each click, so the clicked column's index decides the order;
        ' assigning it to the list triggers the sort.
        Dim lObjListVItemSorter As New CListVItemSorter
        lObjListVItemSorter.ColumnIndex = e.Column

        Me.Cursor = Cursors.WaitCursor


        Me.ListV.SuspendLayout()
        Me.ListV.ListViewItemSorter = lObjListVItemSorter
        Me.ListV.ResumeLayout()

        ' After sorting, the single selected item is scrolled into view and refocused so the user
        ' keeps their place.
        If ListV.SelectedItems.Count = 1 Then
            Dim lObjListViewItem As ListViewItem


            lObjListViewItem = ListV.SelectedItems(0)
            lObjListViewItem.EnsureVisible()
            lObjListViewItem.Selected = True
            lObjListViewItem.Focused = True
            Me.ListV.Focus()
        End If

        Me.Cursor = Cursors.Default

    End Sub
    '***************************************************************************
    '***************************************************************************
#Region "Szukanie w ListV"

    Private Sub txtFind_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFind.Leave
        ' The find box is hidden as soon as it loses focus, whether or not a search ran.
        Me.PanelLstVAddIn.Visible = False
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFind.KeyDown
        Select Case e.KeyCode
            Case Is = Keys.Enter
                ' Enter runs a substring search; FindInLstVTextValue is the whole-text variant for
                ' derived forms.
                FindInLstV(Me.TxtFind.Text)
                e.Handled = True

        End Select
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Sub FindInLstV(ByVal lStrText As String)
        Dim lObjListVItem As ListViewItem
        Dim lObjListVSubItem As ListViewItem.ListViewSubItem
        Dim lIntIndex As Integer
        Dim lBlnFinded As Boolean = False
        Dim lInx As Integer
        Dim lIntCount As Integer

        ' An empty list or blank search text only beeps.
        If (Me.ListV.Items.Count = 0) Or (Trim(lStrText) = "") Then
            Beep()
            Exit Sub
        End If

        ' With no selection the search starts at the first item.
        If Me.ListV.SelectedItems.Count = 0 Then Me.ListV.Items.Item(0).Selected = True
        Me.Cursor = Cursors.WaitCursor

        'Szukaj do konca listy
        lInx = Me.ListV.SelectedItems(0).Index
        lIntCount = Me.ListV.Items.Count - 1
        For lIntIndex = lInx To lIntCount
            lObjListVItem = Me.ListV.Items.Item(lIntIndex)
            ' Matching ignores case and looks for the text anywhere in the item text or in any
            ' subitem. For example, "et" matches "Beta".
            If InStr(UCase(lObjListVItem.Text), UCase(lStrText)) <= 0 Then
                'szukaj pozostalych komorek
                For Each lObjListVSubItem In lObjListVItem.SubItems
                    If InStr(UCase(lObjListVSubItem.Text), UCase(lStrText)) > 0 Then
                        lBlnFinded = True
                        Exit For
                    End If
                Next
            Else
                lBlnFinded = True
            End If
            ' The first match is scrolled into view, selected and focused, and the list gets focus
            ' back from the find box.
            If lBlnFinded Then
                lObjListVItem.EnsureVisible()
                lObjListVItem.Selected = True
                lObjListVItem.Focused = True
                Me.ListV.Focus()
                Exit For
            End If
        Next
        ' A beep means no item from the starting point to the end matched.
        If Not lBlnFinded Then Beep()
        Me.Cursor = Cursors.Default
    End Sub
    '***************************************************************************
    '***************************************************************************
    Protected Sub FindInLstVTextValue(ByVal lStrText As String)
        Dim lObjListVItem As ListViewItem
        Dim lObjListVSubItem As ListViewItem.ListViewSubItem
        Dim lIntIndex As Integer
        Dim lBlnFinded As Boolean = False
        Dim lInx As Integer
        Dim lIntCount As Integer

        ' Same guards and starting rules as FindInLstV.
        If (Me.ListV.Items.Count = 0) Or (Trim(lStrText) = "") Then
            Beep()
            Exit Sub
        End If

        If Me.ListV.SelectedItems.Count = 0 Then Me.ListV.Items.Item(0).Selected = True
        Me.Cursor = Cursors.WaitCursor

        'Szukaj do konca listy
        lInx = Me.ListV.SelectedItems(0).Index
        lIntCount = Me.ListV.Items.Count - 1
        For lIntIndex = lInx To lIntCount
            lObjListVItem = Me.ListV.Items.Item(lIntIndex)
            ' Unlike FindInLstV, the whole text must be equal, ignoring case. For example, "beta"
            ' matches "Beta" but "bet" does not.
            If UCase(lObjListVItem.Text) <> UCase(lStrText) Then
                'szukaj pozostalych komorek
                For Each lObjListVSubItem In lObjListVItem.SubItems
                    If UCase(lObjListVSubItem.Text) = UCase(lStrText) Then
                        lBlnFinded = True
                        Exit For
                    End If
                Next
            Else
                lBlnFinded = True
            End If
            If lBlnFinded Then
                lObjListVItem.EnsureVisible()
                lObjListVItem.Selected = True
                lObjListVItem.Focused = True
                Me.ListV.Focus()
                Exit For
            End If
        Next
        If Not lBlnFinded Then Beep()
        Me.Cursor = Cursors.Default
    End Sub
#End Region
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.DoubleClick
        ' A double-click acts as "OK" only when an item is selected.
        If ListV.SelectedItems.Count > 0 Then
            PVOnCommandClick(sender, "OK")
        End If
    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListV.KeyPress

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub ListV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListV.KeyDown

#Region "KeyData"
        Select Case e.KeyCode
            ' Enter selects like "OK" and Escape acts as "CLOSE", the same as the toolbar buttons.
            Case Keys.Enter
                PVOnCommandClick(sender, "OK")
                e.Handled = True
            Case Keys.Escape
                PVOnCommandClick(sender, "CLOSE")
                e.Handled = True
            Case Else
                ' Ctrl+A is suppressed so the key press goes no further.
                If e.KeyData = (Keys.Control Or Keys.A) Then
                    e.SuppressKeyPress = True
                ElseIf (e.KeyData >= Keys.A And e.KeyData <= Keys.Z) Or (e.KeyData >= Keys.D0 And e.KeyData <= Keys.D9) Or (e.KeyData >= Keys.NumPad0 And e.KeyData <= Keys.NumPad9) Then
                    PanelLstVAddIn.Visible = True
                    ' The typed character seeds the search text, and the caret moves to its end so
                    ' further typing appends.
                    TxtFind.Text = GetCharFromKeyData(e.KeyData)
                    TxtFind.Focus()
                    TxtFind.SelectionStart = Len(TxtFind.Text)
                    e.Handled = True
                End If
        End Select
#End Region

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Function GetCharFromKeyData(ByVal lKeyData As Keys) As String
        Dim lStrChar As String

        lStrChar = ""

        Select Case lKeyData
            Case Keys.A To Keys.Z
                ' Letter and top-row digit key codes are equal to their character codes, so Chr
                ' gives the character directly. For example, Keys.A (65) gives "A" and Keys.D5
                ' (53) gives "5".
                lStrChar = Chr(lKeyData)
            Case Keys.D0 To Keys.D9
                lStrChar = Chr(lKeyData)
            ' Numpad key codes differ from their digit characters, so each one is mapped to its
            ' digit by hand.
            Case Keys.NumPad0
                lStrChar = "0"
            Case Keys.NumPad1
                lStrChar = "1"
            Case Keys.NumPad2
                lStrChar = "2"
            Case Keys.NumPad3
                lStrChar = "3"
            Case Keys.NumPad4
                lStrChar = "4"
            Case Keys.NumPad5
                lStrChar = "5"
            Case Keys.NumPad6
                lStrChar = "6"
            Case Keys.NumPad7
                lStrChar = "7"
            Case Keys.NumPad8
                lStrChar = "8"
            Case Keys.NumPad9
                lStrChar = "9"
        End Select

        ' Any other key gives an empty string.
        Return lStrChar
    End Function
    '***************************************************************************
    '***************************************************************************
    Private Sub frmBaseExplorer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' A carriage return is marked handled at form level so it is not processed further.
            Case vbCr
                e.Handled = True
        End Select

    End Sub
    '***************************************************************************
    '***************************************************************************
    Private Sub TreeV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeV.KeyPress
        Select Case e.KeyChar
            Case vbCr
                PVOnCommandClick(sender, "OK")
                e.Handled = True
            ' Escape arrives as character 27 in KeyPress, so it is compared through
            ' Chr(Keys.Escape).
            Case Chr(Keys.Escape)
                PVOnCommandClick(sender, "CLOSE")
                e.Handled = True
        End Select
    End Sub

End Class
