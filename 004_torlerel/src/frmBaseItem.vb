''' <summary>
''' Base form for editing a single item, which subclasses customize through overridable PV hooks. On
''' Load it calls PVOnFormLoad, wires its own handlers onto every input control, menu and toolbar
''' item, fills the controls from Item while PVFilling is True, then calls PVOnAfterFormLoad and
''' PVKlawisze. Control changes call the hooks and PVKlawisze, which turns BtOk on or off from
''' PVValidateForm. Clicks on buttons, menus and toolbars all become a string tag passed to
''' PVButtonClick, which handles OK, SAVE and CLOSE by validating, calling PVFillObject and raising
''' PVFormEvent. Window position and size are saved to and restored from the current user's
''' registry.
''' </summary>
Public Class frmBaseItem
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts as Dialog, the enum's zero value, until Show or ShowDialog sets it. PVButtonClick
    ''' reads it to decide whether OK raises PVFormEvent and closes the form itself.
    ''' </summary>
    Protected mvarShowType As eShowType
    Public Enum eShowType As Integer
        Dialog = 0
        Normal = 1
    End Enum

    ''' <summary>
    ''' Holds the object being edited. The Item setter refills the form when it is set; PVSetItem
    ''' stores it without a refill.
    ''' </summary>
    Protected mvarItem As Object
    Private mvarButtons As String = ""
    ''' <summary>
    ''' True only while the Load handler is inside PVFillForm. The change hooks read it through
    ''' PVFilling so that programmatic filling does not count as user edits.
    ''' </summary>
    Private mvarPVFormLoading As Boolean = False
    ''' <summary>
    ''' Raised with FORM_EVENT_CLOSE when the form is closing and with FORM_EVENT_OK on OK or SAVE.
    ''' For CLOSE and OK, a listener can set Cancel to keep the form open.
    ''' </summary>
    Event PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent)

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Shadows Show so that the form opens as an MDI child of the application's main window when
    ''' MdlMain.ObjApp exists. At design time it skips the MDI lookup.
    ''' </summary>
    Public Shadows Sub Show()
        mvarShowType = eShowType.Normal
        If Me.DesignMode Then
            MyBase.Show()
        Else
            If Not IsNothing(MdlMain.ObjApp) Then
                Me.MdiParent = MdlMain.ObjApp.FrmMdi
            End If
            MyBase.Show()
        End If
    End Sub

    ''' <summary>
    ''' Sets up OK and Cancel only for this overload, which takes an owner. BtOk's DialogResult
    ''' makes the modal loop close the form after the OK click is handled. PVButtonClick sets
    ''' DialogResult back to None when validation fails, and that keeps the dialog open.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        mvarShowType = eShowType.Dialog
        Me.AcceptButton = BtOk
        BtOk.DialogResult = Windows.Forms.DialogResult.OK
        Me.CancelButton = BtClose
        BtClose.DialogResult = Windows.Forms.DialogResult.Cancel
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub frmBaseItem_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CursorChanged
        Dim lBRet As Boolean = True

    End Sub

    ''' <summary>
    ''' Order matters here. PVOnFormLoad runs before AddFormControlHandlers, so controls and menu
    ''' items a subclass creates there are wired too. PVFillForm runs inside the loading flag, and
    ''' PVKlawisze runs last so the buttons reflect the filled values.
    ''' </summary>
    Private Sub frmBaseItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SuspendLayout()
        If Not Me.DesignMode Then
            PVOnFormLoad()
            'dodaję handlery do kontrolek
            AddFormControlHandlers(Me.Controls)
            'wypełniam formę
            mvarPVFormLoading = True
            PVFillForm()
            mvarPVFormLoading = False
            PVOnAfterFormLoad()
            'klawisze
            PVKlawisze()
        End If
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Lets PVFormEvent listeners veto the close by setting Cancel on the CLOSE event.
    ''' </summary>
    Private Sub frmBaseItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim lObjEvent As New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, Nothing)
        RaiseEvent PVFormEvent(Me, lObjEvent)
        e.Cancel = lObjEvent.Cancel
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively. TabControls and any control type not listed here are
    ''' descended into, while matched leaf types such as TextBox are not. Value changes go to
    ''' Control_Changed, buttons to Button_Click, and menu and toolbar items to MnuItem_Click or
    ''' TBarButtonClick, so every action ends in PVButtonClick with the item's Tag. Only the
    ''' ContextMenu item path removes a handler before adding it. Calling this method twice
    ''' therefore attaches the other handlers a second time.
    ''' </summary>
    Public Sub AddFormControlHandlers(ByVal lObjControls As Control.ControlCollection)
        'przechodzę pzez wszystkie kontrolki i sprawdzam czy nie należy dodać handlera
        Dim lObjControl As Control
        For Each lObjControl In lObjControls
            If TypeOf lObjControl Is RadioButton Then
                AddHandler CType(lObjControl, RadioButton).CheckedChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is TabControl Then
                AddHandler CType(lObjControl, TabControl).SelectedIndexChanged, AddressOf Control_Changed
                If lObjControl.Controls.Count > 0 Then
                    AddFormControlHandlers(lObjControl.Controls)
                End If
            ElseIf TypeOf lObjControl Is CheckBox Then
                AddHandler CType(lObjControl, CheckBox).CheckedChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is ComboBox Then
                AddHandler CType(lObjControl, ComboBox).SelectedIndexChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is Button Then
                AddHandler CType(lObjControl, Button).Click, AddressOf Button_Click
            ElseIf TypeOf lObjControl Is TextBox Then
                Dim lObjTextBox As TextBox = CType(lObjControl, TextBox)
                AddHandler lObjTextBox.TextChanged, AddressOf Control_Changed
                If Not IsNothing(lObjTextBox.ContextMenuStrip) Then
                    ' Menu opening is routed to PVOnBaseMnuOpening, so subclasses can refresh the
                    ' enabled state of items just before the menu is shown.
                    AddHandler lObjTextBox.ContextMenuStrip.Opening, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As ToolStripItem
                    For Each lObjItem In lObjTextBox.ContextMenuStrip.Items
                        If TypeOf lObjItem Is ToolStripMenuItem Then
                            AddHandler lObjItem.Click, AddressOf MnuItem_Click
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is RichTextBox Then
                Dim lObjRichTextBox As RichTextBox = CType(lObjControl, RichTextBox)
                AddHandler lObjRichTextBox.TextChanged, AddressOf Control_Changed
                If Not IsNothing(lObjRichTextBox.ContextMenuStrip) Then
                    AddHandler lObjRichTextBox.ContextMenuStrip.Opening, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As ToolStripItem
                    For Each lObjItem In lObjRichTextBox.ContextMenuStrip.Items
                        If TypeOf lObjItem Is ToolStripMenuItem Then
                            AddHandler lObjItem.Click, AddressOf MnuItem_Click
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is ListBox Then
                Dim lObjListBox As ListBox = CType(lObjControl, ListBox)
                ' ListBox bypasses Control_Changed and goes straight to its own hook, so
                ' PVKlawisze runs only when that hook calls it.
                AddHandler lObjListBox.SelectedIndexChanged, AddressOf PVOnListBoxSelectedIndexChanged
            ElseIf TypeOf lObjControl Is ListView Then
                Dim lObjListView As ListView = CType(lObjControl, ListView)
                AddHandler lObjListView.SelectedIndexChanged, AddressOf PVOnListViewSelectedIndexChanged
                If Not IsNothing(lObjListView.ContextMenuStrip) Then
                    AddHandler lObjListView.ContextMenuStrip.Opening, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As ToolStripItem
                    For Each lObjItem In lObjListView.ContextMenuStrip.Items
                        If TypeOf lObjItem Is ToolStripMenuItem Then
                            AddHandler lObjItem.Click, AddressOf MnuItem_Click
                        End If
                    Next
                ElseIf Not IsNothing(lObjListView.ContextMenu) Then
                    AddHandler lObjListView.ContextMenu.Popup, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As MenuItem
                    For Each lObjItem In lObjListView.ContextMenu.MenuItems
                        If TypeOf lObjItem Is PVContextMenu.CMenuItem Then
                            AddCtxMnuItemClickEventHandler(lObjItem)
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is TreeView Then
                Dim lObjTreeView As TreeView = CType(lObjControl, TreeView)
                If Not IsNothing(lObjTreeView.ContextMenuStrip) Then
                    AddHandler lObjTreeView.ContextMenuStrip.Opening, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As ToolStripItem
                    For Each lObjItem In lObjTreeView.ContextMenuStrip.Items
                        If TypeOf lObjItem Is ToolStripMenuItem Then
                            AddHandler lObjItem.Click, AddressOf MnuItem_Click
                        End If
                    Next
                ElseIf Not IsNothing(lObjTreeView.ContextMenu) Then
                    AddHandler lObjTreeView.ContextMenu.Popup, AddressOf PVOnBaseMnuOpening
                    Dim lObjItem As MenuItem
                    For Each lObjItem In lObjTreeView.ContextMenu.MenuItems
                        If TypeOf lObjItem Is PVContextMenu.CMenuItem Then
                            AddCtxMnuItemClickEventHandler(lObjItem)
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is DateTimePicker Then
                AddHandler CType(lObjControl, DateTimePicker).ValueChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is ToolStrip Then
                Dim lObjToolStrip As ToolStrip = CType(lObjControl, ToolStrip)
                If lObjToolStrip.Items.Count > 0 Then
                    Dim lObjItem As ToolStripItem
                    For Each lObjItem In lObjToolStrip.Items
                        If TypeOf lObjItem Is ToolStripButton Then
                            AddHandler lObjItem.Click, AddressOf MnuItem_Click
                        ElseIf TypeOf lObjItem Is ToolStripDropDownButton Then
                            Dim lObjDDButton As ToolStripDropDownButton = CType(lObjItem, ToolStripDropDownButton)
                            AddHandler lObjDDButton.DropDownOpening, AddressOf PVOnBaseMnuOpening
                            Dim lObjDDItem As ToolStripItem
                            For Each lObjDDItem In lObjDDButton.DropDownItems
                                ' Every drop-down entry gets MnuItem_Click, including separators;
                                ' MnuItem_Click ignores any sender type it does not dispatch.
                                AddHandler lObjDDItem.Click, AddressOf MnuItem_Click
                            Next
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is ToolBar Then
                Dim lObjToolBar As ToolBar = CType(lObjControl, ToolBar)
                If lObjToolBar.Buttons.Count > 0 Then
                    ' The ButtonClick event is wired once per toolbar, and TBarButtonClick
                    ' forwards the clicked button's Tag.
                    AddHandler lObjToolBar.ButtonClick, AddressOf TBarButtonClick
                    Dim lObjItem As ToolBarButton
                    For Each lObjItem In lObjToolBar.Buttons
                        If lObjItem.Style = ToolBarButtonStyle.DropDownButton And Not IsNothing(lObjItem.DropDownMenu) Then
                            Dim lObjMnuItem As MenuItem
                            For Each lObjMnuItem In lObjItem.DropDownMenu.MenuItems
                                If TypeOf lObjMnuItem Is PVContextMenu.CMenuItem Then
                                    AddCtxMnuItemClickEventHandler(lObjMnuItem)
                                End If
                            Next
                        End If
                    Next
                End If
            Else
                AddFormControlHandlers(lObjControl.Controls)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recurses into submenus and wires only the leaf items, because a menu item that has children
    ''' opens a submenu instead of acting as a command. Removing the handler before adding it means
    ''' a repeated call leaves exactly one handler on each item.
    ''' </summary>
    Private Sub AddCtxMnuItemClickEventHandler(ByVal lObjMnuItem As MenuItem)
        If lObjMnuItem.MenuItems.Count > 0 Then
            Dim lObjItem As MenuItem
            For Each lObjItem In lObjMnuItem.MenuItems
                AddCtxMnuItemClickEventHandler(lObjItem)
            Next
        Else
            RemoveHandler lObjMnuItem.Click, AddressOf MnuItem_Click
            AddHandler lObjMnuItem.Click, AddressOf MnuItem_Click
        End If
    End Sub

    ''' <summary>
    ''' By default, opening a menu reruns PVKlawisze; overrides can enable or disable items based on
    ''' the current selection.
    ''' </summary>
    Protected Overridable Sub PVOnBaseMnuOpening(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Text "-" produces a ToolStripSeparator instead of a menu item. The width is measured with
    ''' the system menu font through a temporary Graphics, which the Using block disposes. The Tag
    ''' carries the command string that PVButtonClick later receives.
    ''' </summary>
    Private Function PVCreateToolStripItem(ByVal lStrText As String, ByVal lStrTag As String, _
                                   Optional ByVal lStrItemName As String = "", _
                                   Optional ByVal lObjImage As Image = Nothing) As ToolStripItem
        Dim lOBj As ToolStripItem
        Using lObjGraphics As Graphics = Me.CreateGraphics()
            Dim lObjSize As SizeF = lObjGraphics.MeasureString(lStrText, SystemInformation.MenuFont)
            If lStrText = "-" Then
                lOBj = New ToolStripSeparator
            Else
                lOBj = New ToolStripMenuItem(lStrText)
            End If
            If Not IsNothing(lObjImage) Then
                lOBj.Image = lObjImage
            End If
            If lStrItemName <> "" Then
                lOBj.Name = lStrItemName
            End If
            lOBj.Tag = lStrTag
            lOBj.Width = lObjSize.Width
            PVCreateToolStripItem = lOBj
        End Using
    End Function

    ''' <summary>
    ''' Adds a generated item to a drop-down, wired to ToolStripItem_Click. For example, text "Save"
    ''' with tag "SAVE" makes clicking the item act like the Save button in PVButtonClick.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjToolStripDropDown As ToolStripDropDown, _
            ByVal lStrText As String, _
            ByVal lStrTag As String, _
            Optional ByVal lStrItemName As String = "", _
            Optional ByVal lObjImage As Image = Nothing)
        Dim lMnuItem As ToolStripItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lMnuItem.Click, AddressOf ToolStripItem_Click
        lObjToolStripDropDown.Items.Add(lMnuItem)
    End Sub

    ''' <summary>
    ''' ContextMenuStrip variant of the overload above; it builds and wires the item in the same
    ''' way.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjContextMenuStrip As ContextMenuStrip, _
            ByVal lStrText As String, _
            ByVal lStrTag As String, _
            Optional ByVal lStrItemName As String = "", _
            Optional ByVal lObjImage As Image = Nothing)
        Dim lMnuItem As ToolStripItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lMnuItem.Click, AddressOf ToolStripItem_Click
        lObjContextMenuStrip.Items.Add(lMnuItem)
    End Sub
    ''' <summary>
    ''' Adds the item as a submenu entry under an existing ToolStripMenuItem.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjToolStripMenuItem As ToolStripMenuItem, _
            ByVal lStrText As String, _
            ByVal lStrTag As String, _
            Optional ByVal lStrItemName As String = "", _
            Optional ByVal lObjImage As Image = Nothing)
        Dim lMnuItem As ToolStripItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lMnuItem.Click, AddressOf ToolStripItem_Click
        lObjToolStripMenuItem.DropDownItems.Add(lMnuItem)
    End Sub


    ''' <summary>
    ''' Matches names case-insensitively through UCase, searches only the strip's top-level items
    ''' and changes only the first match. An unknown name changes nothing.
    ''' </summary>
    Protected Sub PVSetEnabledToolStripItem(ByVal lObjCtxMnuStrip As ContextMenuStrip, ByVal lStrToolStripItemName As String, ByVal lBEnabled As Boolean)
        Dim lObjItm As ToolStripItem
        For Each lObjItm In lObjCtxMnuStrip.Items
            If UCase(lObjItm.Name) = UCase(lStrToolStripItemName) Then
                lObjItm.Enabled = lBEnabled
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Forwards the sender's Tag to PVButtonClick. Separators and other item types are ignored.
    ''' </summary>
    Private Sub ToolStripItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripButton Then
            PVButtonClick(CType(sender, ToolStripButton).Tag)
        ElseIf TypeOf sender Is ToolStripDropDownButton Then
            PVButtonClick(CType(sender, ToolStripDropDownButton).Tag)
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the overridable PVOnButtonClick so that subclasses can intercept button clicks
    ''' before tag handling.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PVOnButtonClick(sender, e)
    End Sub

    ''' <summary>
    ''' Dispatches to the type-specific hook, then calls PVKlawisze unconditionally. Button state is
    ''' therefore recomputed even while PVFilling is True. RichTextBox changes reach only that final
    ''' PVKlawisze call.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is CheckBox Then
            PVOnChkBoxChanged(sender, e)
        ElseIf TypeOf sender Is ComboBox Then
            PVOnCboBoxChanged(sender, e)
        ElseIf TypeOf sender Is RadioButton Then
            PVOnRbChanged(sender, e)
        ElseIf TypeOf sender Is DateTimePicker Then
            PVOnDateTimePickerValueChanged(sender, e)
        ElseIf TypeOf sender Is TextBox Then
            PVOnTextBoxTextChanged(sender, e)
        End If
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Handles ToolStrip and legacy CMenuItem senders alike, so both menu systems feed the same
    ''' PVButtonClick tag dispatch.
    ''' </summary>
    Private Sub MnuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripButton Then
            PVButtonClick(CType(sender, ToolStripButton).Tag)
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
        ElseIf TypeOf sender Is PVContextMenu.CMenuItem Then
            PVButtonClick(CType(sender, PVContextMenu.CMenuItem).Tag)
        End If
    End Sub

    ''' <summary>
    ''' The default hooks below differ only in event source. Each skips PVKlawisze while the form is
    ''' being filled, and overrides usually call the base or PVKlawisze themselves.
    ''' </summary>
    Protected Overridable Sub PVOnTextBoxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Overridable Sub PVOnListViewSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub
    Protected Overridable Sub PVOnListBoxSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Overridable Sub PVOnDateTimePickerValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Overridable Sub PVOnChkBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Overridable Sub PVOnCboBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Overridable Sub PVOnRbChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PVFilling Then
            PVKlawisze()
        End If
    End Sub

    Protected Sub TBarButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        PVButtonClick(e.Button.Tag)
    End Sub

    ''' <summary>
    ''' The tags "OK" and "CLOSE", and any other tag, are passed through as they are. An empty or
    ''' "DEFAULT" tag uses the upper-cased control name instead, so a button named btPrint with no
    ''' tag sends "BTPRINT", and only an overridden PVButtonClick acts on it.
    ''' </summary>
    Protected Overridable Sub PVOnButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is Button Then
            Select Case CType(sender, Button).Tag
                Case "OK", "CLOSE"
                    PVButtonClick(CType(sender, Button).Tag)
                Case "", "DEFAULT"
                    PVButtonClick(UCase(CType(sender, Button).Name))
                Case Else
                    PVButtonClick(CType(sender, Button).Tag)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Called on Load before handlers are wired and before PVFillForm; it is the place to build
    ''' controls and menu items.
    ''' </summary>
    Protected Overridable Sub PVOnFormLoad()
    End Sub

    ''' <summary>
    ''' Called after PVFillForm, with PVFilling already False, and before PVKlawisze.
    ''' </summary>
    Protected Overridable Sub PVOnAfterFormLoad()
    End Sub

    ''' <summary>
    ''' Lets subclasses raise PVFormEvent, since a Visual Basic event can only be raised directly
    ''' inside its declaring class.
    ''' </summary>
    Protected Overloads Sub OnPVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent)
        RaiseEvent PVFormEvent(sender, e)
    End Sub

    ''' <summary>
    ''' Subclasses copy Item into the controls here. It is called on Load, by the Item setter and by
    ''' PVFillFormControls.
    ''' </summary>
    Protected Overridable Sub PVFillForm()
    End Sub
    Public Sub PVFillFormControls()
        PVFillForm()
    End Sub
    ''' <summary>
    ''' Subclasses copy the control values back into Item here. PVButtonClick calls it only after
    ''' validation has passed and the before-click hook has not cancelled.
    ''' </summary>
    Protected Overridable Sub PVFillObject()
    End Sub

    ''' <summary>
    ''' The base rule enables BtOk exactly when PVValidateForm reports success. It runs after every
    ''' tracked change, key press and menu opening, so overrides must stay cheap and free of side
    ''' effects.
    ''' </summary>
    Protected Overridable Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm.BResult
    End Sub

    ''' <summary>
    ''' Subclasses return a CRet whose BResult says whether the current control values are
    ''' acceptable. Both PVKlawisze and PVButtonClick consult it.
    ''' </summary>
    Protected Overridable Function PVValidateForm() As CRet
        PVValidateForm = New CRet
    End Function

    Protected ReadOnly Property PVFilling() As Boolean
        Get
            Return mvarPVFormLoading
        End Get
    End Property

    ''' <summary>
    ''' Restores the saved bounds only for a normal, sizable window, which is the same condition
    ''' under which they are saved on close.
    ''' </summary>
    Private Sub frmBaseItem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            FormSizeRestore()
        End If
    End Sub

    Public Sub FormClosingEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            FormSizeSave()
        End If
    End Sub

    ''' <summary>
    ''' Writes Left, Top, Width and Height as strings under
    ''' HKCU\SOFTWARE\&lt;CompanyName&gt;\&lt;ProductName&gt;\Forms\&lt;form Name&gt;. All instances
    ''' of the same form share one key, so the last one closed wins. Failures, including those in
    ''' FormSizeControlsSave, are swallowed and never stop the close.
    ''' </summary>
    Protected Sub FormSizeSave()
        Dim lObjReg As CRegistry
        Dim lObjRet As CRet
        lObjReg = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        lObjRet = New CRet
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Try
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", Me.Left, Microsoft.Win32.RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", Me.Top, Microsoft.Win32.RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", Me.Width, Microsoft.Win32.RegistryValueKind.String)
                lObjRet = lObjReg.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", Me.Height, Microsoft.Win32.RegistryValueKind.String)
                FormSizeControlsSave()
            Catch ex As Exception
            Finally
            End Try
        End If
        lObjReg = Nothing
    End Sub

    ''' <summary>
    ''' Reads each value with a default of 0 and applies only values above 0. A missing key keeps
    ''' the designer's bounds. A saved Left of -8, as on a second monitor to the left, is ignored as
    ''' well. Layout stays suspended until the Finally block, even when a read throws.
    ''' </summary>
    Protected Sub FormSizeRestore()
        Dim lObjReg As CRegistry
        Dim lLngLeft As Integer = 0
        Dim lLngTop As Integer = 0
        Dim lLngWidth As Integer = 0
        Dim lLngHeight As Integer = 0
        lObjReg = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Try
                Me.SuspendLayout()
                lLngLeft = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", 0)
                If lLngLeft > 0 Then
                    Me.Left = lLngLeft
                End If
                lLngTop = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", 0)
                If lLngTop > 0 Then
                    Me.Top = lLngTop
                End If
                lLngWidth = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", 0)
                If lLngWidth > 0 Then
                    Me.Width = lLngWidth
                End If
                lLngHeight = lObjReg.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", 0)
                If lLngHeight > 0 Then
                    Me.Height = lLngHeight
                End If
                FormSizeControlsRestore()
            Catch ex As Exception
            Finally
                Me.ResumeLayout()
            End Try
        End If
        lObjReg = Nothing
    End Sub

    ''' <summary>
    ''' Subclasses save extra layout state here, such as splitter or column sizes; it runs only when
    ''' the form bounds were saved.
    ''' </summary>
    Protected Overridable Sub FormSizeControlsSave()
    End Sub

    Protected Overridable Sub FormSizeControlsRestore()
    End Sub

    ''' <summary>
    ''' Called before OK, SAVE and CLOSE with the matching button. Setting BCancel to True stops the
    ''' action.
    ''' </summary>
    Public Overridable Sub PVOnBeforeOkSaveCloseButtonClick(ByVal sender As Object, ByRef BCancel As Boolean)
    End Sub

    ''' <summary>
    ''' Central command dispatcher. On OK, after the veto hook and validation, a dialog only calls
    ''' PVFillObject and relies on BtOk.DialogResult to close. A normal window also raises
    ''' FORM_EVENT_OK with Item and closes unless a listener cancels. SAVE raises the same OK event
    ''' but never closes, and it ignores Cancel. CLOSE closes unless vetoed. Any other tag does
    ''' nothing here.
    ''' </summary>
    Protected Overridable Sub PVButtonClick(ByVal lStrTag As String)
        Dim lObjEvent As CFormEvent
        Dim mbCancel As Boolean = False
        Select Case lStrTag
            Case "OK"
                PVOnBeforeOkSaveCloseButtonClick(BtOk, mbCancel)
                If PVValidateForm.BResult And Not mbCancel Then
                    PVFillObject()
                    Select Case mvarShowType
                        Case eShowType.Dialog
                        Case Else
                            lObjEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, Item)
                            RaiseEvent PVFormEvent(Me, lObjEvent)
                            If Not lObjEvent.Cancel Then
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                                Me.Close()
                            End If
                    End Select
                Else
                    ' Setting DialogResult to None undoes the OK result the button already
                    ' assigned, so a modal dialog stays open after a failed validation.
                    Beep()
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
            Case "SAVE"
                PVOnBeforeOkSaveCloseButtonClick(BtSave, mbCancel)
                If PVValidateForm.BResult And Not mbCancel Then
                    PVFillObject()
                    lObjEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, Item)
                    RaiseEvent PVFormEvent(Me, lObjEvent)
                Else
                    Beep()
                End If
            Case "CLOSE"
                PVOnBeforeOkSaveCloseButtonClick(BtClose, mbCancel)
                If Not mbCancel Then
                    Me.Close()
                Else
                    ' Setting None keeps a modal dialog open when the close was vetoed, because
                    ' BtClose carries Cancel as its DialogResult.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Always returns a new CRet. The work is done by MakeReadonlyControl on each top-level
    ''' control.
    ''' </summary>
    Friend Function MakeReadonly() As CRet
        MakeReadonly = New CRet
        Dim lObjControl As Control
        For Each lObjControl In Me.Controls
            MakeReadonlyControl(lObjControl)
        Next
    End Function

    ''' <summary>
    ''' Disables only leaf controls, so containers stay enabled while their contents do not. A
    ''' control whose TypeName is exactly "ListView" stays enabled, which keeps scrolling and
    ''' selection, but loses its legacy ContextMenu. A class derived from ListView has a different
    ''' TypeName and is disabled. Errors on individual controls are ignored.
    ''' </summary>
    Private Sub MakeReadonlyControl(ByVal lObjControl As Control)
        If lObjControl.Controls.Count > 0 Then
            For Each lObjControl In lObjControl.Controls
                MakeReadonlyControl(lObjControl)
            Next
        Else
            Try
                If TypeName(lObjControl) = "ListView" Then
                    CType(lObjControl, ListView).ContextMenu = Nothing
                    lObjControl.Enabled = True
                Else
                    lObjControl.Enabled = False
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As Object
        Get
            ' Setting Item repaints the form and pumps pending messages first. It then refills the
            ' controls and recomputes the button state. Use PVSetItem to store an object without
            ' refilling.
            Return mvarItem
        End Get
        Set(ByVal Value As Object)
            mvarItem = Value
            Me.Refresh()
            Application.DoEvents()
            PVFillForm()
            PVKlawisze()
        End Set
    End Property

    Public Sub PVSetItem(ByVal lObjItem As Object)
        mvarItem = lObjItem
    End Sub

#Region " Zapisuję ustawienia w rejestrach "

#End Region

    <System.ComponentModel.Browsable(True)> _
    Public Property Buttons() As String
        Get
            Return mvarButtons
        End Get
        Set(ByVal Value As String)
            mvarButtons = Value
            ' Each panel is shown when its button's Tag occurs anywhere in the string. For
            ' example, with tags "OK", "CLOSE" and "SAVE", the value "OK,CLOSE" shows the OK and
            ' Close panels and hides Save. The match is on substrings, so a tag contained in
            ' another word also counts.
            PanelOk.Visible = (InStr(mvarButtons, BtOk.Tag) > 0)
            PanelClose.Visible = (InStr(mvarButtons, BtClose.Tag) > 0)
            PanelSave.Visible = (InStr(mvarButtons, BtSave.Tag) > 0)
        End Set
    End Property

    Private Sub frmBaseItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        PVKlawisze()
    End Sub

    Private Sub frmBaseItem_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim lObjForm As Form = CType(sender, Form)
        If lObjForm.Visible Then
            SetFocusControl(Me, "")
        End If
    End Sub

    Private Sub frmBaseItem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim lObjForm As Form = CType(sender, Form)
        If lObjForm.Visible Then
            SetFocusControl(Me, "")
        End If
        ' Activating a minimized form, for example through PVSetFocus or the MDI window list,
        ' restores it to normal size.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Searches depth-first for the first control whose Name or Tag equals the given string and
    ''' that can take focus, selects it if possible, and returns True. Once a match is found, the
    ''' remaining siblings are skipped. An empty string returns False without searching. Exceptions
    ''' on individual controls are swallowed.
    ''' </summary>
    Private Function SetFocusControl(ByVal lObjControl As Control, ByVal lStrControlTag As String) As Boolean
        Dim lObjContr As Control
        Dim lBFound As Boolean = False
        If lStrControlTag = "" Then Exit Function
        For Each lObjContr In lObjControl.Controls
            If Not lBFound Then
                Try
                    If (lObjContr.Name = lStrControlTag Or lObjContr.Tag = lStrControlTag) And lObjContr.CanFocus Then
                        lObjContr.Focus()
                        If lObjContr.CanSelect Then
                            lObjContr.Select()
                        End If
                        lBFound = True
                        Exit For
                    Else
                        lBFound = SetFocusControl(lObjContr, lStrControlTag)
                    End If
                Catch ex As Exception
                End Try
            Else
                Exit For
            End If
        Next
        SetFocusControl = lBFound
    End Function

    ''' <summary>
    ''' Brings the form forward, moves focus to the control named or tagged with the given string,
    ''' and restores the form if it is minimized.
    ''' </summary>
    Public Sub PVSetFocus(ByVal lStrControlTag As String)
        Me.Focus()
        SetFocusControl(Me, lStrControlTag)
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub frmBaseItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F1 opens help keyed by the form's Name and marks the key handled. Any other released key
        ' reruns PVKlawisze.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me.Name, "")
            e.Handled = True
        Else
            PVKlawisze()
        End If
    End Sub
End Class
