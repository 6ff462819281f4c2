' Provides a base MDI child form that lists database records in a read-only DataGrid. Toolbar
' buttons, grid context menu items and the F2, Insert and Delete keys all go through one tag-based
' dispatcher, PVButtonClick. Derived forms supply the query, columns, record loader, edit form,
' filter form and security role by overriding the PV* hooks. FillDataGrid runs the query with
' filter and security conditions added, binds a fresh DataView and rebuilds the column styles.
' Window geometry and column widths are saved to and restored from the current user's registry.
' Child forms report back through PVFormEvent, and grid activity is relayed to derived forms
' through PVBaseDataGridFormEvent.
Option Explicit On 

Public Class frmBaseDataGrid
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '------------------------ 
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '------------------------ 
        'Add any initialization after the InitializeComponent() call
        If Not IsNothing(ObjApp) Then
            ' Attaches to the application's MDI frame only when ObjApp exists. PVButtonClick later
            ' reads MdiParent.ActiveMdiChild, so it depends on this assignment having happened.
            Me.MdiParent = ObjApp.FrmMdi

        End If

    End Sub
    ''' <summary>
    ''' Chooses which help topic PVGetHelpTopic returns: the form's own page or the page shown after
    ''' a failed delete.
    ''' </summary>
    Enum eHelpTopicType
        Form = 1
        ErrorDelete = 2
    End Enum

#End Region
    ''' <summary>
    ''' Names a logical command that has a toolbar button and usually a matching grid context menu
    ''' item. The PVSetEnabledToolStripItem and PVSetVisibleToolStripItem overloads switch both at
    ''' once. Ok has only a button.
    ''' </summary>
    Public Enum eToolStripItemType As Integer
        Ok = 0
        Add = 1
        Open = 2
        Delete = 3
        Filtr = 4
        Print = 5
        Ext = 6
    End Enum

    ''' <summary>
    ''' Raised toward whoever opened this form. OK carries the chosen record. CLOSE is sent when the
    ''' form closes or is minimized.
    ''' </summary>
    Public Event PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent)
    ''' <summary>
    ''' Notifies derived forms of grid activity: filter change, refill, sort, row or cell change,
    ''' keys, mouse and child add or update. Derived classes raise it through
    ''' PVRaiseBaseDataGridFormEvent.
    ''' </summary>
    Protected Event PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs)

    ''' <summary>
    ''' Current filter. While it is Nothing, PVKlawisze disables the filter button and
    ''' PVGetDataTable adds no filter conditions.
    ''' </summary>
    Private mvarFiltr As CBaseFiltr = Nothing
    ''' <summary>
    ''' Filled on the first FiltrSecurity call and reused after that for the life of the form.
    ''' </summary>
    Private mvarFiltrSecurity As CFiltrSecurityRole = Nothing
    ''' <summary>
    ''' Filled on the first PVGetUserSecurityRole call and reused, so later changes to the user's
    ''' rights are not seen by this form instance.
    ''' </summary>
    Private mvarUserSecurityRole As CUserSecurityRole = Nothing
    ''' <summary>
    ''' Declared WithEvents so the child edit form's PVFormEvent reaches fItem_PVFormEvent. It is
    ''' cleared when that form reports CLOSE.
    ''' </summary>
    Private WithEvents fDbItem As frmBaseDbItem
    Private WithEvents fFiltr As frmBaseItem
    ''' <summary>
    ''' Exists only while a multi-row delete runs; it is closed and set to Nothing at the end of the
    ''' batch.
    ''' </summary>
    Private WithEvents fProgress As frmProgress
    ''' <summary>
    ''' Last row index seen by DtGrid_CurrentCellChanged. The starting value of -1 makes the first
    ''' move onto row 0 count as a row change.
    ''' </summary>
    Private mvarCurrentRowIndex As Integer = -1
    Private mvarEditable As Boolean = False
    ''' <summary>
    ''' Last sort expression reported. BaseDataView_ListChanged raises SortChanged only when the
    ''' view's Sort differs from this.
    ''' </summary>
    Private mvarSortField As String = ""
    Private mvarPVAllowNew As Boolean = True
    Private mvarPVAllowOpen As Boolean = True
    Private mvarPVAllowDelete As Boolean = True
    '-------------------------------------
    'obsługa menu i przycisków na dole formatki
    Protected Overloads Function PVGetHelpTopic(Optional ByVal lHelpTopicType As eHelpTopicType = eHelpTopicType.Form) As String
        ' Maps the topic type to the overridable providers. Any value not in the enum falls back
        ' to the form topic.
        Select Case lHelpTopicType
            Case eHelpTopicType.Form
                PVGetHelpTopic = PVGetHelpTopicForm()
            Case eHelpTopicType.ErrorDelete
                PVGetHelpTopic = PVGetHelpTopicErrDelete()
            Case Else
                PVGetHelpTopic = PVGetHelpTopicForm()
        End Select
    End Function
    ''' <summary>
    ''' Defaults to the form's Name, so each derived form gets its own topic without an override.
    ''' </summary>
    Protected Overridable Function PVGetHelpTopicForm() As String
        PVGetHelpTopicForm = Me.Name
    End Function
    ''' <summary>
    ''' Empty by default. PVMessageBox then shows delete errors with the caller's buttons and no
    ''' help link.
    ''' </summary>
    Protected Overridable Function PVGetHelpTopicErrDelete() As String
        PVGetHelpTopicErrDelete = ""
    End Function
    ''' <summary>
    ''' Adds an item to a context menu. A text of "-" creates a separator instead of a menu item.
    ''' The width comes from the text measured in the system menu font, using a temporary Graphics
    ''' object that is disposed straight away.
    ''' </summary>
    Protected Sub PVAddItemToContexMnu(ByVal lContextMenuStrip As ContextMenuStrip, ByVal lText As String, Optional ByVal lTag As String = "", Optional ByVal lName As String = "", Optional ByVal lImage As Image = Nothing)
        Dim lMenuItem As ToolStripItem
        Dim lGraph As Graphics = Me.CreateGraphics
        Dim lSize As SizeF = lGraph.MeasureString(lText, SystemInformation.MenuFont)
        lGraph.Dispose()

        If lText = "-" Then
            lMenuItem = New ToolStripSeparator
        Else
            lMenuItem = New ToolStripMenuItem(lText)
        End If
        If Not IsNothing(lImage) Then
            lMenuItem.Image = lImage
        End If
        If lName <> "" Then
            lMenuItem.Name = lName
        End If
        ' The tag is the dispatch key. ToolStripItem_Click turns it into a string for
        ' PVButtonClick, so it must match a Case there or in an override.
        lMenuItem.Tag = lTag
        lMenuItem.Width = CInt(lSize.Width)
        ' Separators get the handler too, but ToolStripItem_Click ignores them because a separator
        ' is none of the three item types it checks.
        AddHandler lMenuItem.Click, AddressOf ToolStripItem_Click
        lContextMenuStrip.Items.Add(lMenuItem)
    End Sub
    ''' <summary>
    ''' Works like PVAddItemToContexMnu but for any drop-down, such as the New, Print or Ext menus.
    ''' Items added here before PVOnAfterFormLoad runs change which buttons get a direct click
    ''' handler.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjToolStripDropDown As ToolStripDropDown, _
                                            ByVal lStrText As String, _
                                            ByVal lStrTag As String, _
                                            Optional ByVal lStrItemName As String = "", _
                                            Optional ByVal lObjImage As Image = Nothing)
        Dim lObjToolStripItem As ToolStripItem
        Dim lGraph As Graphics = Me.CreateGraphics
        Dim lSize As SizeF = lGraph.MeasureString(lStrText, SystemInformation.MenuFont)
        lGraph.Dispose()

        If lStrText = "-" Then
            lObjToolStripItem = New ToolStripSeparator
        Else
            lObjToolStripItem = New ToolStripMenuItem(lStrText)
        End If
        If Not IsNothing(lObjImage) Then
            lObjToolStripItem.Image = lObjImage
        End If
        If lStrItemName <> "" Then
            lObjToolStripItem.Name = lStrItemName
        End If
        lObjToolStripItem.Tag = lStrTag
        lObjToolStripItem.Width = CInt(lSize.Width)
        AddHandler lObjToolStripItem.Click, AddressOf ToolStripItem_Click
        lObjToolStripDropDown.Items.Add(lObjToolStripItem)
    End Sub
    ''' <summary>
    ''' Matches item names case-insensitively and changes only the first match. Only the strip's
    ''' top-level items are searched; nested submenu items are not.
    ''' </summary>
    Protected Sub PVSetEnabledToolStripItem(ByVal lObjCtxMnuStrip As ContextMenuStrip, ByVal lStrToolStripItemName As String, ByVal lBEnabled As Boolean)
        Dim lObjToolStripItem As ToolStripItem

        For Each lObjToolStripItem In lObjCtxMnuStrip.Items
            If UCase(lObjToolStripItem.Name) = UCase(lStrToolStripItemName) Then
                lObjToolStripItem.Enabled = lBEnabled
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the toolbar button and its matching context menu item together. For Ok only the button
    ''' exists.
    ''' </summary>
    Protected Sub PVSetEnabledToolStripItem(ByVal lToolStripItemType As eToolStripItemType, ByVal lBEnabled As Boolean)
        Select Case lToolStripItemType
            Case eToolStripItemType.Ok
                BaseToolStripBtOk.Enabled = lBEnabled
            Case eToolStripItemType.Add
                BaseToolStripBtNew.Enabled = lBEnabled
                BaseToolStripMnuItemNew.Enabled = lBEnabled
            Case eToolStripItemType.Open
                BaseToolStripBtOpen.Enabled = lBEnabled
                BaseToolStripMnuItemOpen.Enabled = lBEnabled
            Case eToolStripItemType.Delete
                BaseToolStripBtDelete.Enabled = lBEnabled
                BaseToolStripMnuItemDelete.Enabled = lBEnabled
            Case eToolStripItemType.Filtr
                BaseToolStripBtFiltr.Enabled = lBEnabled
                BaseToolStripMnuItemFiltr.Enabled = lBEnabled
            Case eToolStripItemType.Print
                BaseToolStripBtPrint.Enabled = lBEnabled
                BaseToolStripMnuItemPrint.Enabled = lBEnabled
            Case eToolStripItemType.Ext
                BaseToolStripBtExt.Enabled = lBEnabled
                BaseToolStripMnuItemExt.Enabled = lBEnabled
        End Select
    End Sub
    ''' <summary>
    ''' Unlike the Enabled overload, this keeps looping after a match, so every top-level item with
    ''' the name is shown or hidden.
    ''' </summary>
    Protected Sub PVSetVisibleToolStripItem(ByVal lObjCtxMnuStrip As ContextMenuStrip, ByVal lStrToolStripItemName As String, ByVal lBVisible As Boolean)
        Dim lObjToolStripItem As ToolStripItem

        For Each lObjToolStripItem In lObjCtxMnuStrip.Items
            If UCase(lObjToolStripItem.Name) = UCase(lStrToolStripItemName) Then
                lObjToolStripItem.Visible = lBVisible
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors the Enabled overload for visibility. The keyboard shortcuts in Grid_KeyUp and the
    ''' double-click check both visibility and Enabled state.
    ''' </summary>
    Protected Sub PVSetVisibleToolStripItem(ByVal lToolStripItemType As eToolStripItemType, ByVal lBVisible As Boolean)
        Select Case lToolStripItemType
            Case eToolStripItemType.Ok
                BaseToolStripBtOk.Visible = lBVisible
            Case eToolStripItemType.Add
                BaseToolStripBtNew.Visible = lBVisible
                BaseToolStripMnuItemNew.Visible = lBVisible
            Case eToolStripItemType.Open
                BaseToolStripBtOpen.Visible = lBVisible
                BaseToolStripMnuItemOpen.Visible = lBVisible
            Case eToolStripItemType.Delete
                BaseToolStripBtDelete.Visible = lBVisible
                BaseToolStripMnuItemDelete.Visible = lBVisible
            Case eToolStripItemType.Filtr
                BaseToolStripBtFiltr.Visible = lBVisible
                BaseToolStripMnuItemFiltr.Visible = lBVisible
            Case eToolStripItemType.Print
                BaseToolStripBtPrint.Visible = lBVisible
                BaseToolStripMnuItemPrint.Visible = lBVisible
            Case eToolStripItemType.Ext
                BaseToolStripBtExt.Visible = lBVisible
                BaseToolStripMnuItemExt.Visible = lBVisible
        End Select
    End Sub
    ''' <summary>
    ''' Central click handler. For a button, drop-down button or menu item, the Tag is converted to
    ''' a string and passed to PVButtonClick. Any other sender type does nothing.
    ''' </summary>
    Private Sub ToolStripItem_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        If TypeOf sender Is ToolStripButton Then
            PVButtonClick(CStr(CType(sender, ToolStripButton).Tag))
        ElseIf TypeOf sender Is ToolStripDropDownButton Then
            PVButtonClick(CStr(CType(sender, ToolStripDropDownButton).Tag))
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            PVButtonClick(CStr(CType(sender, ToolStripMenuItem).Tag))
        End If
    End Sub
    ''' <summary>
    ''' Shared Opening handler for the grid's context menu and the New, Print and Ext drop-downs. It
    ''' lets derived forms adjust items just before display. The cast requires every attached sender
    ''' to be a ContextMenuStrip.
    ''' </summary>
    Private Sub BaseCtxMnuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        PVOnBaseMnuStripOpening(CType(sender, ContextMenuStrip))
    End Sub
    ''' <summary>
    ''' Hook that runs during Load between PVOnFormLoad and PVOnAfterFormLoad; the place to add
    ''' drop-down menu items.
    ''' </summary>
    Protected Overridable Sub PVSetToolStripMenus()
    End Sub
    ''' <summary>
    ''' First hook that runs during Load, before any menus are built.
    ''' </summary>
    Protected Overridable Sub PVOnFormLoad()
    End Sub
    ''' <summary>
    ''' Wires the standard buttons and menu items, so it must run after PVSetToolStripMenus. New
    ''' gets a direct click handler only when its drop-down is empty. Print gets one only when its
    ''' drop-down has at most one item. Otherwise clicks arrive through the drop-down items
    ''' themselves. An override that skips this base version leaves these handlers unattached.
    ''' </summary>
    Protected Overridable Sub PVOnAfterFormLoad()
        ' Removes any classic ContextMenu so that the ToolStrip-based BaseCtxMnuStrip is what the
        ' grid shows.
        Me.DtGrid.ContextMenu = Nothing
        Me.DtGrid.ContextMenuStrip = Me.BaseCtxMnuStrip
        ' Fixes the toolbar height and sizes the panel that holds it to match.
        Me.BaseToolStrip.Height = 28
        Me.PnlTBar.Height = Me.BaseToolStrip.Height
        AddHandler BaseCtxMnuStrip.Opening, AddressOf BaseCtxMnuStrip_Opening
        AddHandler BaseToolStripNew.Opening, AddressOf BaseCtxMnuStrip_Opening
        AddHandler BaseToolStripPrint.Opening, AddressOf BaseCtxMnuStrip_Opening
        AddHandler BaseToolStripExt.Opening, AddressOf BaseCtxMnuStrip_Opening
        AddHandler BaseToolStripBtOk.Click, AddressOf ToolStripItem_Click
        AddHandler BaseToolStripBtClose.Click, AddressOf ToolStripItem_Click
        If BaseToolStripNew.Items.Count = 0 Then
            AddHandler BaseToolStripBtNew.Click, AddressOf ToolStripItem_Click
        End If
        AddHandler BaseToolStripBtOpen.Click, AddressOf ToolStripItem_Click
        AddHandler BaseToolStripBtDelete.Click, AddressOf ToolStripItem_Click
        AddHandler BaseToolStripBtFiltr.Click, AddressOf ToolStripItem_Click
        If BaseToolStripPrint.Items.Count <= 1 Then
            AddHandler BaseToolStripBtPrint.Click, AddressOf ToolStripItem_Click
        End If
        AddHandler BaseToolStripBtExt.Click, AddressOf ToolStripItem_Click
        'dodanie obstugi menu kontekstowego na gridzie
        If BaseToolStripNew.Items.Count = 0 Then
            AddHandler BaseToolStripMnuItemNew.Click, AddressOf ToolStripItem_Click
        End If
        AddHandler BaseToolStripMnuItemOpen.Click, AddressOf ToolStripItem_Click
        AddHandler BaseToolStripMnuItemDelete.Click, AddressOf ToolStripItem_Click
        AddHandler BaseToolStripMnuItemFiltr.Click, AddressOf ToolStripItem_Click
        If BaseToolStripPrint.Items.Count <= 1 Then
            AddHandler BaseToolStripMnuItemPrint.Click, AddressOf ToolStripItem_Click
        End If
        AddHandler BaseToolStripMnuItemExt.Click, AddressOf ToolStripItem_Click

        ' Sets the initial enabled state from the current row, the filter and the drop-down
        ' contents.
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Empty hook that receives the menu being opened, so overrides can enable, hide or fill its
    ''' items.
    ''' </summary>
    Protected Overridable Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
    End Sub
    ''' <summary>
    ''' Brings an existing instance back into use: shows it if hidden, restores it if minimized,
    ''' then reapplies saved geometry for normal, sizable windows.
    ''' </summary>
    Public Sub PVSetFocus()
        If Me.Visible = False Then
            Me.Show()
        End If
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            FormSizeRestore()
        End If
    End Sub
    ''' <summary>
    ''' Applies saved geometry on first display, under the same window conditions FormSizeSave uses
    ''' when writing it.
    ''' </summary>
    Private Sub frmBaseDataGrid_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            FormSizeRestore()
        End If
    End Sub

    ''' <summary>
    ''' Lets derived forms raise the protected event; a VB event can only be raised by the class
    ''' that declares it.
    ''' </summary>
    Protected Sub PVRaiseBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs)
        RaiseEvent PVBaseDataGridFormEvent(sender, e)
    End Sub
    ''' <summary>
    ''' Override to add column definitions. CreateTableStyle creates one grid column per entry, in
    ''' the order they were added. Left empty, the grid gets a table style with no columns.
    ''' </summary>
    Protected Overridable Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

    End Sub
    ''' <summary>
    ''' Override to load the record with the tag's Id. NEW passes CTag(0) for a new record.
    ''' Returning Nothing makes NEW and OPEN do nothing.
    ''' </summary>
    Protected Overridable Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        PVGetDbItem = Nothing

    End Function
    ''' <summary>
    ''' Override to return the edit form. When it returns Nothing, NEW and OPEN show a missing-form
    ''' message instead.
    ''' </summary>
    Protected Overridable Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        PVGetFormDbItem = Nothing
    End Function
    ''' <summary>
    ''' Override to return the filter form. Nothing makes the FILTR command do nothing.
    ''' </summary>
    Protected Overridable Function PVGetFormFiltr() As frmBaseItem
        PVGetFormFiltr = Nothing
    End Function
    ''' <summary>
    ''' Base query. Derived forms return their own command, which PVGetDataTable extends with filter
    ''' and security conditions. Each read creates a new object.
    ''' </summary>
    Protected Overridable ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            PVSqlCommand = New CSqlCommand()
        End Get
    End Property
    ''' <summary>
    ''' Saves geometry on close, but only for a normal, sizable window. A maximized or minimized
    ''' form keeps the previously saved values.
    ''' </summary>
    Public Sub FormClosingEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            FormSizeSave()
        End If
    End Sub
    ''' <summary>
    ''' Writes Left, Top, Width and Height as string values under SOFTWARE, company, product, Forms,
    ''' form name in the current user's hive, then saves the column widths. Exceptions are swallowed
    ''' so a failed registry write does not interrupt closing. The CRet results are not examined.
    ''' </summary>
    Protected Sub FormSizeSave()
        Dim lRegistry As CRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lRet As CRet = New CRet

        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            Try
                lRet = lRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", Me.Left, Microsoft.Win32.RegistryValueKind.String)
                lRet = lRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", Me.Top, Microsoft.Win32.RegistryValueKind.String)
                lRet = lRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", Me.Width, Microsoft.Win32.RegistryValueKind.String)
                lRet = lRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", Me.Height, Microsoft.Win32.RegistryValueKind.String)
                FormSizeControlsSave()
            Catch ex As Exception
            Finally

            End Try
        End If

        lRegistry = Nothing
    End Sub
    ''' <summary>
    ''' Saves each column's width under a DataGrid subkey named after its MappingName, using only
    ''' the first table style. With no table style, the index throws and the exception is ignored.
    ''' </summary>
    Protected Overridable Sub FormSizeControlsSave()
        Dim lRegistry As CRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lRet As CRet
        Dim lGrdTableStyle As DataGridTableStyle
        Dim lGrdColumnStyle As DataGridColumnStyle

        Try
            lGrdTableStyle = DtGrid.TableStyles(0)
            For Each lGrdColumnStyle In lGrdTableStyle.GridColumnStyles
                lRet = lRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\DataGrid\" & lGrdColumnStyle.MappingName, "Width", lGrdColumnStyle.Width, Microsoft.Win32.RegistryValueKind.String)
            Next
        Catch ex As Exception

        End Try

        lRegistry = Nothing
    End Sub
    ''' <summary>
    ''' Reads each column's width back by MappingName. A missing value comes back as 0 and is
    ''' skipped, so that column keeps the width from PVFillDataGridColumns. It runs at the end of
    ''' FillDataGrid, after CreateTableStyle has replaced the styles.
    ''' </summary>
    Protected Overridable Sub FormSizeControlsRestore()
        Dim lRegistry As CRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lIntValue As Integer = 0
        Dim lGrdTableStyle As DataGridTableStyle
        Dim lGrdColumnStyle As DataGridColumnStyle

        Try
            lGrdTableStyle = DtGrid.TableStyles(0)
            For Each lGrdColumnStyle In lGrdTableStyle.GridColumnStyles
                ' Reset before each read so a failed conversion cannot carry the previous column's
                ' width forward.
                lIntValue = 0
                lIntValue = CInt(lRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\DataGrid\" & lGrdColumnStyle.MappingName, "Width", 0))
                If lIntValue > 0 Then
                    lGrdColumnStyle.Width = lIntValue
                End If
            Next
        Catch ex As Exception

        End Try
        lRegistry = Nothing
    End Sub
    ''' <summary>
    ''' Reads the four values with a default of 0 and applies each one only if it is above 0. For
    ''' example, a saved Left of -200 or 0 is ignored and the current Left stays. Layout is
    ''' suspended during the changes and resumed in Finally even if a read throws.
    ''' </summary>
    Protected Sub FormSizeRestore()
        Dim lRegistry As CRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Dim lIntLeft As Integer = 0
        Dim lIntTop As Integer = 0
        Dim lIntWidth As Integer = 0
        Dim lIntHeight As Integer = 0

        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then
            Try
                Me.SuspendLayout()

                lIntLeft = CInt(lRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", 0))
                If lIntLeft > 0 Then
                    Me.Left = lIntLeft
                End If
                lIntTop = CInt(lRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", 0))
                If lIntTop > 0 Then
                    Me.Top = lIntTop
                End If
                lIntWidth = CInt(lRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", 0))
                If lIntWidth > 0 Then
                    Me.Width = lIntWidth
                End If
                lIntHeight = CInt(lRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", 0))
                If lIntHeight > 0 Then
                    Me.Height = lIntHeight
                End If
            Catch ex As Exception
            Finally
                Me.ResumeLayout()
            End Try
        End If

        lRegistry = Nothing
    End Sub
    Public Overridable Function PVMessageBox(ByVal lText As String, _
                                            ByVal lCaption As Object, _
                                            ByVal lButtons As System.Windows.Forms.MessageBoxButtons, _
                                            ByVal lIcon As System.Windows.Forms.MessageBoxIcon, _
                                            Optional ByVal lDefaultButton As Windows.Forms.MessageBoxDefaultButton = System.Windows.Forms.MessageBoxDefaultButton.Button1, _
                                            Optional ByVal lHelpTopic As String = "") As MsgBoxResult
        ' Without a help topic the caller's buttons are used. With one, the box always shows OK
        ' only and links to the topic page in torlerel.chm in the startup folder.
        Select Case lHelpTopic
            Case ""
                ' Casting the DialogResult to MsgBoxResult works because both enums use the same
                ' numbers, for example Yes is 6 in each, so callers can compare with either.
                PVMessageBox = CType(MessageBox.Show(lText, CType(lCaption, String), lButtons, lIcon, lDefaultButton), MsgBoxResult)
            Case Else
                ' The help file path and keyword add a Help button to the box. The caller's
                ' default button is still passed even though OK is the only button.
                PVMessageBox = CType(MessageBox.Show(lText, CType(lCaption, String), MessageBoxButtons.OK, lIcon, lDefaultButton, CType(0, MessageBoxOptions), Application.StartupPath & "\torlerel.chm", lHelpTopic & ".html"), MsgBoxResult)
        End Select

    End Function
    ''' <summary>
    ''' Dispatches a command tag. It acts only when this form is the active MDI child, so clicks on
    ''' a background instance are ignored. NEW, OPEN, DELETE and FILTR are checked against the
    ''' cached user role; CLOSE and OK are not. Overrides can handle their own tags and pass the
    ''' rest to this base.
    ''' </summary>
    Protected Overridable Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lBaseDbObject As CBaseDbObject = Nothing
        Dim lRet As CRet = Nothing
        Dim lInt As Integer = 0
        Dim lSelectedRows As ArrayList

        If Not Me Is Me.MdiParent.ActiveMdiChild Then
            Exit Sub
        End If

        Select Case lStrButtonTag
            ' Creates an empty record (Id 0) and a new edit form. Assigning FrmDbItem replaces the
            ' WithEvents reference, so only the newest edit form's events reach fItem_PVFormEvent.
            Case "NEW"
                If PVGetUserSecurityRole.AllowAdd = CApp.YesNo.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    lBaseDbObject = PVGetDbItem(New CTag(0))
                    ' The edit form is requested even when the record is Nothing, but it is shown
                    ' only when both exist.
                    FrmDbItem = PVGetFormDbItem()
                    If Not IsNothing(lBaseDbObject) Then
                        If Not IsNothing(FrmDbItem) Then
                            FrmDbItem.Item = lBaseDbObject
                            FrmDbItem.Show()
                            FrmDbItem.PVSetFocus("DEFAULT")
                        Else
                            MsgBox("Brak formatki edycji: " & Me.Name)
                        End If
                    End If
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            ' Needs a current row. The record is reloaded from that row's Id column and opened
            ' only when its Id is positive, so a row with Id 0 or less is never opened.
            Case "OPEN"
                If PVGetUserSecurityRole.AllowUpdate = CApp.YesNo.Yes Then
                    If DtGrid.CurrentRowIndex < 0 Then
                        Exit Sub
                    End If
                    ' Lets pending paint and input messages run before the wait cursor and the
                    ' record load.
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    lBaseDbObject = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lBaseDbObject) Then
                        If lBaseDbObject.Id > 0 Then
                            'open db item
                            FrmDbItem = PVGetFormDbItem()
                            If Not IsNothing(FrmDbItem) Then
                                FrmDbItem.Item = lBaseDbObject
                                FrmDbItem.Show()
                                FrmDbItem.PVSetFocus("DEFAULT")
                            Else
                                MsgBox("Brak formatki edycji: " & Me.Name)
                            End If
                        End If
                    End If
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            ' Uses the grid's selected rows. More than one row runs a batch with a progress
            ' window. Exactly one row deletes the current row after a confirmation that names it.
            ' No selected rows does nothing.
            Case "DELETE"
                If PVGetUserSecurityRole.AllowDelete = CApp.YesNo.Yes Then
                    If DtGrid.CurrentRowIndex < 0 Then
                        Exit Sub
                    End If
                    lSelectedRows = DtGrid.PVGetSelectedRows
                    If lSelectedRows.Count > 1 Then
                        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                        If MsgBox("Usunąć " & CStr(lSelectedRows.Count) & " elementów ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                            Cursor.Current = Cursors.WaitCursor
                            lRet = New CRet
                            fProgress = New frmProgress
                            fProgress.ItemProgress = New CProgress(0, "Usuwanie ...", "Postęp")
                            fProgress.AllowCancel = False
                            fProgress.Show()
                            lInt = 0
                            ' Each record is deleted in its own transaction, so earlier deletions
                            ' stay committed if a later one fails, and the loop stops at the first
                            ' failure. Progress for row 3 of 8 is CInt(3 / 8 * 100) = CInt(37.5) =
                            ' 38 percent.
                            For Each lIntRow As Integer In lSelectedRows
                                lInt = lInt + 1
                                fProgress.ItemProgress = New CProgress(CInt(lInt / lSelectedRows.Count * 100), "Usuwanie ... (" & lInt & " z " & lSelectedRows.Count & ")", "Postęp")
                                lBaseDbObject = Me.GetDbItemAtRow(lIntRow)
                                If Not IsNothing(lBaseDbObject) Then
                                    lBaseDbObject.BeginTrans()
                                    lRet = lBaseDbObject.Delete
                                    If lRet.BResult Then
                                        lBaseDbObject.CommitTrans()
                                    Else
                                        lBaseDbObject.RollbackTrans()
                                        Exit For
                                    End If
                                End If
                                If fProgress.CancelPresed Then
                                    Exit For
                                End If
                            Next
                            Cursor.Current = Cursors.Default
                            If Not IsNothing(fProgress) Then
                                fProgress.Close()
                            End If
                            fProgress = Nothing
                            ' After a failure, lRet is the failed delete's result and
                            ' lBaseDbObject is the record that failed, so the message names that
                            ' record.
                            If lRet.BResult Then
                                'ok
                            Else
                                If Not IsNothing(lBaseDbObject) Then
                                    PVMessageBox("Nie można usunąć! (" & lBaseDbObject.ToText & ")", "Usuwanie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, PVGetHelpTopicErrDelete)
                                Else
                                    MsgBox("Nie można usunąć.")
                                End If
                            End If
                            ' The grid is refilled after every confirmed batch, whether or not it
                            ' succeeded, so it shows which rows remain.
                            FillDataGrid()
                        End If
                    ElseIf lSelectedRows.Count = 1 Then
                        ' Uses CurrentRowIndex rather than the selected list, so the row deleted
                        ' is the one the cursor is on.
                        lBaseDbObject = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                        If Not IsNothing(lBaseDbObject) Then
                            If MsgBox("Usunąć: " & lBaseDbObject.ToText & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                                lBaseDbObject.BeginTrans()
                                Cursor.Current = Cursors.WaitCursor
                                lRet = lBaseDbObject.Delete
                                Cursor.Current = Cursors.Default
                                ' The grid is refilled only on success. On failure, the rollback
                                ' runs and the first entry of the CRet is shown with the delete
                                ' help topic.
                                If lRet.BResult Then
                                    lBaseDbObject.CommitTrans()
                                    FillDataGrid()
                                Else
                                    lBaseDbObject.RollbackTrans()
                                    PVMessageBox("Nie można usunąć. " & lRet(0), "Usuwanie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, PVGetHelpTopicErrDelete)
                                End If
                            End If
                        End If
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case "FILTR"
                ' Requires the view right. The filter form receives the current filter object as
                ' it is. Its OK event sends back a filter that fFiltr_PVFormEvent stores before
                ' refilling the grid.
                If PVGetUserSecurityRole.AllowView = CApp.YesNo.Yes Then
                    FrmFiltr = Me.PVGetFormFiltr
                    If Not IsNothing(FrmFiltr) Then
                        FrmFiltr.Item = mvarFiltr
                        FrmFiltr.Show()
                        FrmFiltr.PVSetFocus("DEFAULT")
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case "CLOSE"
                Me.Close()
            ' Selection mode. Sends the current row's record to the listener and then minimizes,
            ' which also sends CLOSE through frmBaseDataGrid_Resize.
            Case "OK"
                If DtGrid.CurrentRowIndex >= 0 Then
                    lBaseDbObject = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lBaseDbObject) Then
                        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lBaseDbObject))
                        Me.WindowState = FormWindowState.Minimized
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Recomputes the buttons. Ok, Open and Delete need a current row (index 0 or more). Filtr
    ''' needs a filter object. Print and Ext need drop-down items. Add is always enabled here;
    ''' rights are checked only when a command runs. This runs after loading and after every
    ''' FillDataGrid.
    ''' </summary>
    Protected Overridable Sub PVKlawisze()
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Ok, CBool(DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Add, True)
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Open, CBool(DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Delete, CBool(DtGrid.CurrentRowIndex >= 0))
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Filtr, Not IsNothing(mvarFiltr))
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Print, CBool(BaseToolStripPrint.Items.Count > 0))
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Ext, CBool(BaseToolStripExt.Items.Count > 0))
    End Sub
    ''' <summary>
    ''' Builds, once per form, the security restriction added to every query. It records whether
    ''' viewing is allowed, whether all users' records may be seen, and the current user.
    ''' </summary>
    Protected Overridable Function FiltrSecurity() As CFiltrSecurityRole
        Dim lUserSecurityRole As CUserSecurityRole = Nothing

        If Not IsNothing(mvarFiltrSecurity) Then
            FiltrSecurity = mvarFiltrSecurity
        Else
            lUserSecurityRole = PVGetUserSecurityRole()
            mvarFiltrSecurity = New CFiltrSecurityRole(lUserSecurityRole.AllowView = CApp.YesNo.Yes, _
                                                  lUserSecurityRole.AllUsers = CApp.YesNo.Yes, ObjApp.CurrentUser)
            FiltrSecurity = mvarFiltrSecurity
        End If

    End Function
    ''' <summary>
    ''' Reads the Id column at a view position, so sorting applies: index 0 is the first row as
    ''' displayed, not as stored in the table. PVGetDbItem then loads the record. A negative index
    ''' gives Nothing.
    ''' </summary>
    Protected Overridable Function GetDbItemAtRow(ByVal lIntRowIndex As Integer) As CBaseDbObject
        Dim lDbItem As CBaseDbObject = Nothing
        Dim lItemTag As CTag = Nothing
        If lIntRowIndex >= 0 Then
            If Not IsNothing(BaseDataView.Item(lIntRowIndex)) Then
                lItemTag = New CTag(CType(Me.BaseDataView.Item(lIntRowIndex).Item("Id"), Integer))
                lDbItem = Me.PVGetDbItem(lItemTag)
            End If
        End If

        GetDbItemAtRow = lDbItem
    End Function
    ''' <summary>
    ''' Same Id lookup without loading the record; a negative index returns -1.
    ''' </summary>
    Protected Overridable Function GetIdAtRow(ByVal lIntRowIndex As Integer) As Integer
        Dim lId As Integer = 0

        If lIntRowIndex >= 0 AndAlso Not IsNothing(BaseDataView.Item(lIntRowIndex)) Then
            lId = CType(Me.BaseDataView.Item(lIntRowIndex).Item("Id"), Integer)
        Else
            lId = -1
        End If

        GetIdAtRow = lId
    End Function
    ''' <summary>
    ''' Renders the report to PDF through CCrpReport into a stream, attaches it under the given file
    ''' name, and sends it through ObjApp from the current user's SMTP address. Each step runs only
    ''' if the previous CRet succeeded, and the last CRet produced is returned.
    ''' </summary>
    Protected Overridable Function SendItemByEmail(ByVal lObjReport As CBaseReport, _
                                          ByVal lStrReportFileName As String, _
                                          ByVal lStrTo As String, _
                                          ByVal lStrSubject As String, _
                                          ByVal lStrBody As String) As CRet
        Dim lRet As New CRet
        Dim lObjCrpReport As CCrpReport = Nothing
        Dim lObjMailMessage As CEmailMessage = Nothing
        Dim lStream As System.IO.Stream = Nothing

        Cursor.Current = Cursors.WaitCursor

        lObjCrpReport = New CCrpReport
        lRet = lObjCrpReport.SetReport(lObjReport)
        If lRet.BResult Then
            lRet = lObjCrpReport.Export(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, lStream)
            If lRet.BResult Then
                lObjMailMessage = New CEmailMessage
                lObjMailMessage.From = ObjApp.CurrentUser.SmtpUserEmail
                lObjMailMessage.To = lStrTo
                lObjMailMessage.Subject = lStrSubject
                lObjMailMessage.Body = lStrBody
                lObjMailMessage.AddAttachment(lStrReportFileName, lStream)

                lRet = ObjApp.SendEmailMessage(lObjMailMessage)
            End If
        End If

        Cursor.Current = Cursors.Default

        SendItemByEmail = lRet
    End Function
    ''' <summary>
    ''' Defaults to the Admin role. Derived forms override this to name the role that governs their
    ''' records.
    ''' </summary>
    Protected Overridable Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(CSecurityRoles.eRoleValue.Admin, "Administrator", "")
    End Function
    ''' <summary>
    ''' Caches the current user's rights for this form's role on first use. If either the role or
    ''' the user's lookup gives Nothing, a default CUserSecurityRole is stored, so callers always
    ''' get an object whose own defaults decide what is allowed.
    ''' </summary>
    Protected Function PVGetUserSecurityRole() As CUserSecurityRole
        Dim lSecurityRole As CSecurityRole = Nothing

        If Not IsNothing(mvarUserSecurityRole) Then
            PVGetUserSecurityRole = mvarUserSecurityRole
        Else
            lSecurityRole = Me.PVGetSecurityRole
            If Not IsNothing(lSecurityRole) Then
                mvarUserSecurityRole = ObjApp.Db.CurrentUser.GetUserSecurityRole(lSecurityRole.RoleValue)
            End If
            If IsNothing(mvarUserSecurityRole) Then
                mvarUserSecurityRole = New CUserSecurityRole
            End If
            PVGetUserSecurityRole = mvarUserSecurityRole
        End If

    End Function
    ''' <summary>
    ''' Asks the current user directly, without caching, whether any applicable grant gives the
    ''' requested right for this form's role. Returns False when there is no role.
    ''' </summary>
    Private Function HaveRoleRight(ByVal lUserRoleRight As CUserSecurityRole.eRoleType) As Boolean
        Dim lSecurityRole As CSecurityRole = Me.PVGetSecurityRole
        Dim lbHaveRoleRight As Boolean = False

        If Not IsNothing(lSecurityRole) Then
            lbHaveRoleRight = ObjApp.Db.CurrentUser.HaveSecurityRole(lSecurityRole.RoleValue, lUserRoleRight, CUserSecurityRole.eRoleApply.Any)
        End If
        HaveRoleRight = lbHaveRoleRight
    End Function
  
#Region " form loading, minimizing, maximizing..."
    ''' <summary>
    ''' Runs PVOnFormLoad, then PVSetToolStripMenus, then collapses empty top and bottom panels to
    ''' zero height, then runs PVOnAfterFormLoad, which wires handlers based on the menus just
    ''' built. FillDataGrid is not called here.
    ''' </summary>
    Private Sub frmBaseDataGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PVOnFormLoad()
        PVSetToolStripMenus()
        If Me.PnlTopControls.Controls.Count = 0 Then
            Me.PnlTopControls.Height = 0
        End If
        If Me.PnlBottomControls.Controls.Count = 0 Then
            Me.PnlBottomControls.Height = 0
        End If
        'uprawnienia
        PVOnAfterFormLoad()
        ' Flushes pending messages so the form paints fully before Load returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Tells the opener this form is gone. Minimizing sends the same event from
    ''' frmBaseDataGrid_Resize.
    ''' </summary>
    Private Sub frmBaseDataGrid_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
    End Sub
    ''' <summary>
    ''' A minimized form that gets activated is restored and keyboard focus goes to the grid.
    ''' </summary>
    Private Sub frmBaseDataGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            Me.DtGrid.Focus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Setting the filter copies its text to the button and menu tooltips, using a fallback label
    ''' when the text is empty, and raises FiltrChange. It does not refill the grid; callers call
    ''' FillDataGrid.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property Filtr() As CBaseFiltr
        Get
            Filtr = mvarFiltr
        End Get
        Set(ByVal Value As CBaseFiltr)
            mvarFiltr = Value
            BaseToolStripBtFiltr.ToolTipText = mvarFiltr.ToText
            BaseToolStripMnuItemFiltr.ToolTipText = mvarFiltr.ToText
            If BaseToolStripBtFiltr.ToolTipText = "" Then
                BaseToolStripBtFiltr.ToolTipText = "Kryteria"
                BaseToolStripMnuItemFiltr.ToolTipText = "Kryteria"
            End If
            RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange, mvarFiltr))
        End Set
    End Property
    ''' <summary>
    ''' Assigning through this property swaps the WithEvents field, which detaches handlers from the
    ''' previous edit form.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
        Public Property FrmDbItem() As frmBaseDbItem
        Get
            FrmDbItem = fDbItem
        End Get
        Set(ByVal Value As frmBaseDbItem)
            fDbItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Same WithEvents swap for the filter form, whose events reach fFiltr_PVFormEvent.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
        Public Property FrmFiltr() As frmBaseItem
        Get
            FrmFiltr = fFiltr
        End Get
        Set(ByVal Value As frmBaseItem)
            fFiltr = Value
        End Set
    End Property

    Public Property IsEditable() As Boolean
        Get
            Return mvarEditable
        End Get
        Set(ByVal Value As Boolean)
            mvarEditable = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes the derived form's base command, lets the filter and then the security role add their
    ''' conditions, prepares a SqlCommand on the application's connection, and runs it. A Nothing
    ''' result becomes an empty DataTable, so FillDataGrid can bind without checking.
    ''' </summary>
    Protected Overridable Function PVGetDataTable() As DataTable
        Dim lObjDataTable As DataTable
        Dim lObjSqlCommand As New CSqlCommand
        Dim lObjSqlCmd As System.Data.SqlClient.SqlCommand

        lObjSqlCommand = PVSqlCommand
        If Not IsNothing(Filtr) Then
            Filtr.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Not IsNothing(FiltrSecurity) Then
            FiltrSecurity.UpdateSqlCommand(lObjSqlCommand)
        End If
        lObjSqlCmd = ObjApp.Db.CreateCommand
        lObjSqlCommand.PrepareSqlCommand(lObjSqlCmd)
        lObjDataTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        If IsNothing(lObjDataTable) Then
            lObjDataTable = New DataTable
        End If
        PVGetDataTable = lObjDataTable
    End Function
    ''' <summary>
    ''' Rebuilds the single table style from PVFillDataGridColumns. The style's MappingName must
    ''' equal the DataTable's TableName; otherwise the DataGrid ignores it and shows default
    ''' columns.
    ''' </summary>
    Private Sub CreateTableStyle(ByVal lStrTableName As String)
        Dim lGrdTableStyle As New DataGridTableStyle
        Dim lGrdCS As PVReadOnlyDataGridColumn
        Dim lFormDataGridColumn As CFormDataGridColumn
        Dim lObjFormColumns As New CFormDataGridColumns

        lGrdTableStyle.MappingName = lStrTableName
        DtGrid.TableStyles.Clear()
        PVFillDataGridColumns(lObjFormColumns)
        For Each lFormDataGridColumn In lObjFormColumns
            lGrdCS = New PVReadOnlyDataGridColumn
            lGrdCS.MappingName = lFormDataGridColumn.MappingName
            ' Adds a space on the side away from the alignment. For example, a right-aligned
            ' "Total" becomes "Total " and a left-aligned one becomes " Total".
            If lFormDataGridColumn.Alignment = HorizontalAlignment.Right Then
                lGrdCS.HeaderText = lFormDataGridColumn.HeaderText & " "
            Else
                lGrdCS.HeaderText = " " & lFormDataGridColumn.HeaderText
            End If
            lGrdCS.Alignment = lFormDataGridColumn.Alignment
            lGrdCS.Format = lFormDataGridColumn.Format
            lGrdCS.Width = lFormDataGridColumn.Width
            lGrdCS.ReadOnly = lFormDataGridColumn.ReadOnly
            ' An empty NullText shows DBNull cells as blank instead of the DataGrid's default
            ' "(null)".
            lGrdCS.NullText = ""
            lGrdTableStyle.GridColumnStyles.Add(lGrdCS)
        Next

        Me.DtGrid.TableStyles.Add(lGrdTableStyle)
    End Sub
    ''' <summary>
    ''' Unbinds the grid and creates a new read-only DataView before querying, so the old rows
    ''' disappear while the query runs. Because BaseDataView is handled with Handles, assigning a
    ''' new view moves the ListChanged handler onto it. The cursor that was active on entry is
    ''' restored at the end.
    ''' </summary>
    Public Sub FillDataGrid()
        Dim lObjDataTable As DataTable
        Dim lCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Me.BaseDataView = New DataView
        Me.BaseDataView.AllowDelete = False
        Me.BaseDataView.AllowEdit = False
        Me.BaseDataView.AllowNew = False
        Me.DtGrid.DataSource = Nothing
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        lObjDataTable = PVGetDataTable()
        ' An unnamed table gets "Table" so that the style's MappingName is never empty and still
        ' matches.
        If lObjDataTable.TableName = "" Then
            lObjDataTable.TableName = "Table"
        End If
        Me.BaseDataView.Table = lObjDataTable
        Me.DtGrid.DataSource = Me.BaseDataView
        CreateTableStyle(lObjDataTable.TableName)
        Me.DtGrid.ReadOnly = True
        PVKlawisze()
        Cursor.Current = lCursor
        Me.DtGrid.Focus()
        RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid, Nothing))
        ' Must come after CreateTableStyle, since the saved widths are applied to the styles that
        ' call just created.
        FormSizeControlsRestore()
    End Sub
    ''' <summary>
    ''' Sums over the underlying table's rows, not the view, so a RowFilter on BaseDataView does not
    ''' limit the total. DBNull values are skipped and an empty table gives 0.
    ''' </summary>
    Protected Function SumDataField(ByVal lStrFieldName As String) As Decimal
        Dim lDecSumOfValues As Decimal = 0D
        Dim lDr As DataRow

        For Each lDr In BaseDataView.Table.Rows
            If Not IsDBNull(lDr(lStrFieldName)) Then
                lDecSumOfValues = CDec(lDecSumOfValues + lDr(lStrFieldName))
            End If
        Next

        SumDataField = lDecSumOfValues
    End Function

    ''' <summary>
    ''' ListChanged fires for many kinds of list change. Comparing with the stored sort string
    ''' reports only real sort changes, with the new expression, for example "Name DESC", as the
    ''' payload and DtGrid as the sender.
    ''' </summary>
    Private Sub BaseDataView_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles BaseDataView.ListChanged
        If BaseDataView.Sort = mvarSortField Then
            Return
        End If
        mvarSortField = BaseDataView.Sort
        RaiseEvent PVBaseDataGridFormEvent(DtGrid, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.SortChanged, mvarSortField))
    End Sub
    ''' <summary>
    ''' A double-click opens the row only while the Open button is visible and enabled, the same
    ''' rule F2 follows.
    ''' </summary>
    Private Sub DtGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtGrid.DoubleClick
        If Not IsNothing(DtGrid.CurrentRowIndex) And Me.BaseToolStripBtOpen.Visible And Me.BaseToolStripBtOpen.Enabled Then
            PVButtonClick("OPEN")
        End If
    End Sub
    ''' <summary>
    ''' After the edit form saves a new or changed record, the grid is refilled and derived forms
    ''' are told which kind of change happened, with the edit form as sender. CLOSE drops the
    ''' reference, which detaches its events.
    ''' </summary>
    Private Sub fItem_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDbItem.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                Call FillDataGrid()
                Dim lObjDbItem As CBaseDbObject = CType(e.Item, CBaseDbObject)
                Select Case e.Event
                    Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                        RaiseEvent PVBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, lObjDbItem))
                    Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                        RaiseEvent PVBaseDataGridFormEvent(sender, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate, lObjDbItem))
                End Select
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                If Not fDbItem Is Nothing Then
                    fDbItem = Nothing
                End If
        End Select
    End Sub
    ''' <summary>
    ''' On OK, the returned filter is stored through the Filtr property, which updates the tooltips
    ''' and raises FiltrChange, and then the grid is refilled. CLOSE drops the reference.
    ''' </summary>
    Private Sub fFiltr_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltr.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                If Not fFiltr Is Nothing Then
                    fFiltr = Nothing
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lFiltr As CBaseFiltr = CType(e.Item, CBaseFiltr)
                Me.Filtr = lFiltr
                Cursor.Current = Cursors.WaitCursor
                FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Minimizing counts as closing for the opener, so the OK command's minimize sends CLOSE right
    ''' after OK.
    ''' </summary>
    Private Sub frmBaseDataGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE))
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row and the selection to a valid view index; an out-of-range index or a
    ''' failed move just beeps. With 10 rows, indexes 0 to 9 are accepted and 10 beeps.
    ''' </summary>
    Public Sub SetFocusRow(ByVal lRowIndex As Integer)
        If lRowIndex >= 0 And lRowIndex <= BaseDataView.Count - 1 Then
            Try
                DtGrid.CurrentRowIndex = lRowIndex
                DtGrid.Select(lRowIndex)
            Catch ex As Exception
                Beep()
            End Try
        Else
            Beep()
        End If
    End Sub
    ''' <summary>
    ''' Scans every view row with a late-bound equality test and returns the last match. Returns -1
    ''' when nothing matches or when the field lookup or a comparison throws.
    ''' </summary>
    Public Function FindRowInDataView(ByVal lStrFieldName As String, _
                                      ByVal lObjValue As Object) As Integer
        Dim lRowIndex As Integer = -1
        Dim lIntI As Integer = 0

        Try
            For lIntI = 0 To BaseDataView.Count - 1
                If BaseDataView.Item(lIntI).Item(lStrFieldName) = lObjValue Then
                    lRowIndex = lIntI
                End If
            Next
        Catch ex As Exception
            lRowIndex = -1
        End Try

        FindRowInDataView = lRowIndex
    End Function
    ''' <summary>
    ''' Separates row changes from cell moves within one row. A new row index raises
    ''' CurrentRowChange with the index; otherwise CurrentCellChange is raised with the cell.
    ''' </summary>
    Private Sub DtGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtGrid.CurrentCellChanged
        If mvarCurrentRowIndex <> DtGrid.CurrentRowIndex Then
            mvarCurrentRowIndex = DtGrid.CurrentRowIndex
            RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange, DtGrid.CurrentRowIndex))
        Else
            RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentCellChange, DtGrid.CurrentCell))
        End If
    End Sub
    ''' <summary>
    ''' F2 opens, Insert adds and Delete deletes, each only while the matching button is enabled and
    ''' visible. Every key, handled or not, is then passed on as KeyUp.
    ''' </summary>
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtGrid.KeyUp
        Select Case e.KeyCode
            Case Keys.F2
                e.Handled = True
                If Me.BaseToolStripBtOpen.Enabled And Me.BaseToolStripBtOpen.Visible Then
                    PVButtonClick("OPEN")
                End If
            Case Keys.Insert
                e.Handled = True
                If Me.BaseToolStripBtNew.Enabled And Me.BaseToolStripBtNew.Visible Then
                    PVButtonClick("NEW")
                End If
            Case Keys.Delete
                e.Handled = True
                If Me.BaseToolStripBtDelete.Enabled And Me.BaseToolStripBtDelete.Visible Then
                    PVButtonClick("DELETE")
                End If
        End Select
        RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.KeyUp, e))
    End Sub
    ''' <summary>
    ''' Relays every mouse-up on the grid so derived forms can react, for example to the clicked
    ''' position.
    ''' </summary>
    Private Sub DtGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DtGrid.MouseUp
        RaiseEvent PVBaseDataGridFormEvent(Me, New CBaseDataGridFormEventArgs(CBaseDataGridFormEventArgs.eDataGridFormEventType.MouseUp, e))
    End Sub
    Private Sub BaseCtxMnu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
