' Base window for editing one database record: on load it wires change, click and menu events of
' the nested controls to overridable hooks, fills the controls from Item with change handling
' suppressed, and recomputes button state through PVKlawisze after edits. Buttons, toolbar entries
' and menu items pass their Tag string to PVButtonClick, where OK and SAVE validate, copy the
' controls back into Item, save it inside a transaction and announce an add or update through
' PVFormEvent, while CLOSE closes the form. Derived forms supply the data logic by overriding
' PVFillForm, PVFillObject, PVValidateForm and PVKlawisze. Window position and size are stored per
' form name under the current user's registry tree.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class frmBaseDbItem

    ''' <summary>
    ''' Raised with FORM_EVENT_ADD_ITEM or FORM_EVENT_UPD_ITEM after a successful save, and with
    ''' FORM_EVENT_CLOSE while closing, where a listener can set Cancel to keep the form open.
    ''' </summary>
    Public Event PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent)

    ''' <summary>
    ''' Relays the PVAction event of the current Item to listeners of the form, so they need not
    ''' subscribe to each record object themselves.
    ''' </summary>
    Public Event PVDbItemAction(ByVal lObjDbItem As CBaseDbObject, ByVal e As CBaseDbObject.DbAction)

    ''' <summary>
    ''' Decides what a successful OK does: Dialog only sets DialogResult, Normal also raises the add
    ''' or update event and closes the form explicitly.
    ''' </summary>
    Public Enum eShowType
        Dialog = 0
        Normal = 1
    End Enum

    ''' <summary>
    ''' Text searched by the Buttons property for each button's Tag to decide which button panels
    ''' are shown.
    ''' </summary>
    Private mvarButtons As String = ""

    Private mvarUserSecurityRole As CUserSecurityRole
    ''' <summary>
    ''' Set by each save attempt and reset to True whenever a new Item is assigned through the Item
    ''' property.
    ''' </summary>
    Private mvarSaved As Boolean = True
    Private mvarIsReadOnly As Boolean = False
    ''' <summary>
    ''' Kept True only while PVFillForm runs during load; PVFilling exposes it so change hooks
    ''' ignore the events that filling the controls raises.
    ''' </summary>
    Private mvarPVFormLoading As Boolean = False

    ''' <summary>
    ''' Zero is Dialog, so until Show or the owner overload of ShowDialog runs, the form behaves as
    ''' a dialog on OK.
    ''' </summary>
    Protected mvarShowType As eShowType

#Region "FORM SIZE"

    Public Sub FormClosingEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
Handles MyBase.FormClosing
        ' Only a normal, resizable window is saved, so maximized, minimized or fixed-size windows
        ' never overwrite stored bounds.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = FormBorderStyle.Sizable Then
            FormSizeSave()
        End If
    End Sub

    ''' <summary>
    ''' Writes Left, Top, Width and Height as strings under SOFTWARE\company\product\Forms\form name
    ''' in the current user tree, then lets derived forms save their own control layout through
    ''' FormSizeControlsSave.
    ''' </summary>
    Protected Sub FormSizeSave()

        Dim objTmpObj As CRegistry
        Dim objRet As CRet

        'init
        objTmpObj = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        objRet = New CRet

        ' Repeats the closing handler's check so that a direct call from a derived form obeys the
        ' same rule.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = FormBorderStyle.Sizable Then
            'ok zapamieto parametry forms
            Try
                objRet = objTmpObj.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", Me.Left, Microsoft.Win32.RegistryValueKind.String)
                objRet = objTmpObj.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", Me.Top, Microsoft.Win32.RegistryValueKind.String)
                objRet = objTmpObj.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", Me.Width, Microsoft.Win32.RegistryValueKind.String)
                objRet = objTmpObj.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", Me.Height, Microsoft.Win32.RegistryValueKind.String)
                ' Runs only if all four writes completed without an exception, because a throw
                ' skips straight to the catch.
                FormSizeControlsSave()
            Catch ex As Exception
                'obsluga wyjatkow
            Finally
            End Try
        End If

        'release
        objTmpObj = Nothing

    End Sub

    ''' <summary>
    ''' Reads back the four values stored by FormSizeSave and applies each one separately; a missing
    ''' value comes back as 0 and leaves that dimension unchanged.
    ''' </summary>
    Protected Sub FormSizeRestore()

        Dim objTmpObj As CRegistry
        Dim intRegLeft As Integer
        Dim intRegTop As Integer
        Dim intRegWidth As Integer
        Dim intRegHeight As Integer

        'init
        objTmpObj = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        intRegLeft = 0
        intRegTop = 0
        intRegWidth = 0
        intRegHeight = 0

        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = FormBorderStyle.Sizable Then

            Try
                ' Layout is suspended so the four assignments cause one layout pass in
                ' ResumeLayout in the Finally block, which runs even if a read throws.
                Me.SuspendLayout()
                intRegLeft = objTmpObj.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Left", 0)
                ' Only positive values are applied, so a stored Left of 0 or a negative Left such
                ' as -1200 from a monitor left of the primary one is ignored and the designer
                ' position stays.
                If intRegLeft > 0 Then Me.Left = intRegLeft
                intRegTop = objTmpObj.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Top", 0)
                If intRegTop > 0 Then Me.Top = intRegTop
                intRegWidth = objTmpObj.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Width", 0)
                If intRegWidth > 0 Then Me.Width = intRegWidth
                intRegHeight = objTmpObj.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name, "Height", 0)
                If intRegHeight > 0 Then Me.Height = intRegHeight
                ' Called last, after the form has its restored size, so derived forms can size
                ' their controls against the final dimensions.
                FormSizeControlsRestore()
            Catch ex As Exception
                'obsluga wyjatkow
            Finally
                Me.ResumeLayout()
            End Try

        End If

        'release
        objTmpObj = Nothing

    End Sub

    ''' <summary>
    ''' Empty hook; derived forms override it to persist column widths or splitter positions
    ''' alongside the form bounds.
    ''' </summary>
    Protected Overridable Sub FormSizeControlsSave()

    End Sub

    Protected Overridable Sub FormSizeControlsRestore()

    End Sub

#End Region

    ''' <summary>
    ''' Because this shadows rather than overrides Form.Show, it runs only when called through a
    ''' frmBaseDbItem or derived reference; a call through a plain Form reference skips the MDI
    ''' parent and the Normal show type.
    ''' </summary>
    Public Shadows Sub Show()

        'ok stworz form
        mvarShowType = eShowType.Normal

        If Me.DesignMode Then
            MyBase.Show()
        Else
            ' Outside design mode the form becomes an MDI child of the application's main window
            ' whenever the global application object exists; otherwise it opens as a top-level
            ' window.
            If Not IsNothing(MdlMain.ObjApp) Then
                Me.MdiParent = MdlMain.ObjApp.FrmMdi
            End If
            MyBase.Show()
        End If

    End Sub

    ''' <summary>
    ''' Only this owner overload sets the Dialog show type and maps Enter to BtOk and Escape to
    ''' BtClose before opening modally.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        'ok stworz form
        mvarShowType = eShowType.Dialog
        Me.AcceptButton = BtOk
        Me.CancelButton = BtClose
        Return MyBase.ShowDialog(owner)
    End Function

#Region "FORM FUNCTIONS"

    ''' <summary>
    ''' Lets derived forms raise PVFormEvent, since a Visual Basic event can only be raised from the
    ''' class that declares it.
    ''' </summary>
    Protected Sub OnPVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent)
        'maj. formularz
        RaiseEvent PVFormEvent(sender, e)
    End Sub

    'formularz - funkcje
    Protected Overridable Sub PVFillForm()
        'fill form
    End Sub
    Protected Overridable Sub PVFillObject()
        'fill object
    End Sub
    ''' <summary>
    ''' Central place where button and menu enabled states are recomputed; it is called after
    ''' loading, after control changes, on menu opening, on key press and release, and after a SAVE,
    ''' so overrides must be cheap and free of side effects.
    ''' </summary>
    Protected Overridable Sub PVKlawisze()
        'klawisze (na razie brak logiki by zakleszczyc)
        BtOk.Enabled = True
    End Sub
    ''' <summary>
    ''' Overrides return a CRet whose BResult decides whether PVButtonClick goes on to save; on
    ''' failure its first entry is carried into the returned failed result.
    ''' </summary>
    Protected Overridable Function PVValidateForm() As CRet
        'waliduj formularz
        PVValidateForm = New CRet
    End Function
    ''' <summary>
    ''' Runs before event handlers are attached and before PVFillForm, so controls created or
    ''' populated here are wired up by AddFormControlHandlers afterwards.
    ''' </summary>
    Protected Overridable Sub PVOnFormLoad()
        'akcja po load form
    End Sub
    Protected Overridable Sub PVOnAfterFormLoad()
    End Sub

    'operacje na formularzu
    Public Sub AddFormControlHandlers(ByVal lObjControls As Control.ControlCollection)

        Dim lObjControl As Control
        Dim lObjMnuItem As ToolStripItem


        ' Order of the type tests matters: the first matching branch wins, and only TabControl and
        ' unmatched controls are searched for children, so controls nested inside a TextBox or
        ' ListView are not reached.
        For Each lObjControl In lObjControls
            'temp control
            If TypeOf lObjControl Is RadioButton Then
                AddHandler CType(lObjControl, RadioButton).CheckedChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is TabControl Then
                AddHandler CType(lObjControl, TabControl).SelectedIndexChanged, AddressOf Control_Changed
                ' The tab pages themselves fall into the final Else branch, which descends into
                ' the controls on each page.
                If lObjControl.Controls.Count > 0 Then AddFormControlHandlers(lObjControl.Controls)
            ElseIf TypeOf lObjControl Is CheckBox Then
                AddHandler CType(lObjControl, CheckBox).CheckedChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is ComboBox Then
                AddHandler CType(lObjControl, ComboBox).SelectedIndexChanged, AddressOf Control_Changed
            ElseIf TypeOf lObjControl Is Button Then
                AddHandler CType(lObjControl, Button).Click, AddressOf Button_Click
            ElseIf TypeOf lObjControl Is TextBox Then
                AddHandler CType(lObjControl, TextBox).TextChanged, AddressOf Control_Changed
                ' A TextBox context menu refreshes button state when it opens, and only its
                ' ToolStripMenuItem entries get click routing; separators and other item kinds are
                ' left unhooked.
                If Not IsNothing(CType(lObjControl, TextBox).ContextMenuStrip) Then
                    AddHandler CType(lObjControl, TextBox).ContextMenuStrip.Opening, AddressOf PVOnBaseMnuOpening
                    For Each lObjMnuItem In CType(lObjControl, TextBox).ContextMenuStrip.Items
                        If TypeOf lObjMnuItem Is ToolStripMenuItem Then
                            'ok dodaje
                            AddHandler lObjMnuItem.Click, AddressOf MnuItem_Click
                        End If
                    Next
                End If
            ElseIf TypeOf lObjControl Is ListBox Then
                ' List boxes and list views bypass Control_Changed and go straight to their own
                ' overridable hooks.
                AddHandler CType(lObjControl, ListBox).SelectedIndexChanged, AddressOf PVOnListBoxSelectedIndexChanged
            ElseIf TypeOf lObjControl Is ListView Then
                Dim lObjMnu As MenuItem
                AddHandler CType(lObjControl, ListView).SelectedIndexChanged, AddressOf PVOnListViewSelectedIndexChanged

                ' A ContextMenuStrip takes precedence; the older ContextMenu is hooked only when
                ' no strip is assigned, and only entries of type PVContextMenu.CMenuItem get click
                ' routing.
                If Not IsNothing(CType(lObjControl, ListView).ContextMenuStrip) Then
                    'ok mamy toolstrip
                    AddHandler CType(lObjControl, ListView).ContextMenuStrip.Opening, AddressOf MnuToolStrip_Opening
                    For Each lObjMnuItem In CType(lObjControl, ListView).ContextMenuStrip.Items
                        If TypeOf lObjMnuItem Is ToolStripMenuItem Then
                            'ok dodaje
                            AddHandler lObjMnuItem.Click, AddressOf MnuItem_Click
                        End If
                    Next

                ElseIf Not IsNothing(CType(lObjControl, ListView).ContextMenu) Then
                    'ok mamy menu
                    AddHandler CType(lObjControl, ListView).ContextMenu.Popup, AddressOf MnuItem_Popup
                    ' Only top-level menu entries are examined; submenus of these entries are not
                    ' walked.
                    For Each lObjMnu In CType(lObjControl, ListView).ContextMenu.MenuItems
                        If TypeOf lObjMnu Is PVContextMenu.CMenuItem Then
                            'dodaje zdarzenie
                            AddHandler lObjMnu.Click, AddressOf MnuItem_Click
                        End If
                    Next

                End If

            ElseIf TypeOf lObjControl Is DateTimePicker Then
                AddHandler CType(lObjControl, DateTimePicker).ValueChanged, AddressOf Control_Changed

            ElseIf TypeOf lObjControl Is ToolStrip Then
                ' Only ToolStripButton items and the direct DropDownItems of a
                ' ToolStripDropDownButton are hooked; deeper submenus and other item kinds receive
                ' no click routing.
                If CType(lObjControl, ToolStrip).Items.Count > 0 Then
                    'ok mamy grupe itemow ktore w zaleznosci od typu podpinam zdarzenie
                    For Each lObjMnuItem In CType(lObjControl, ToolStrip).Items
                        If TypeOf lObjMnuItem Is ToolStripButton Then
                            'ok spadam i nastepny
                            AddHandler lObjMnuItem.Click, AddressOf MnuItem_Click
                        ElseIf TypeOf lObjMnuItem Is ToolStripDropDownButton Then
                            'ok przechodze po liscie wszystkich innych elementow
                            For Each lObjTmpMnuItem As ToolStripItem In CType(lObjMnuItem, ToolStripDropDownButton).DropDownItems
                                AddHandler lObjTmpMnuItem.Click, AddressOf MnuItem_Click
                            Next
                        End If
                    Next
                End If

            ElseIf TypeOf lObjControl Is ToolBar Then
                ' For the older ToolBar the whole bar gets one ButtonClick handler that forwards
                ' the clicked button's Tag, and drop-down menus of DropDownButton-style buttons
                ' get per-item click routing for CMenuItem entries.
                Dim lObjToolBar As ToolBar
                Dim lObjToolBarBtn As ToolBarButton
                Dim lObjMnuTmp As MenuItem
                'ok sprawdze czy powiazany
                lObjToolBar = CType(lObjControl, ToolBar)
                'obsluga
                If Not lObjToolBar.Buttons.Count > 0 Then
                    'spadam
                Else
                    'ok dodaje zdarzenie
                    AddHandler lObjToolBar.ButtonClick, AddressOf TBarButtonClick
                    'sprawdzam menu
                    For Each lObjToolBarBtn In lObjToolBar.Buttons
                        ' And evaluates both operands, but the Nothing test only reads
                        ' DropDownMenu, so a non-drop-down button without a menu passes through
                        ' without error.
                        If lObjToolBarBtn.Style = ToolBarButtonStyle.DropDownButton And
                            Not IsNothing(lObjToolBarBtn.DropDownMenu) Then
                            'ok mamy menu
                            For Each lObjMnuTmp In lObjToolBarBtn.DropDownMenu.MenuItems
                                If TypeOf lObjMnuTmp Is PVContextMenu.CMenuItem Then
                                    'ok mamy podmenu po bozemu
                                    AddHandler lObjMnuTmp.Click, AddressOf MnuItem_Click
                                End If
                            Next
                        End If
                    Next
                End If

            Else
                'ok sprawdze czy nie podmamy nie posiada jakichszych controls
                AddFormControlHandlers(lObjControl.Controls)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opening a TextBox context menu first recomputes enabled states so the menu shows current
    ''' availability.
    ''' </summary>
    Protected Overridable Sub PVOnBaseMnuOpening(ByVal sender As Object, ByVal e As System.EventArgs)
        'obsluga klawiszy przy kontromki textowej
        PVKlawisze()
    End Sub

    'toolstripmenu
    Private Function PVCreateToolStripItem(ByVal lStrText As String,
                                           ByVal lStrTag As String,
                                           Optional ByVal lStrItemName As String = "",
                                           Optional ByVal lObjImage As Image = Nothing) _
    As ToolStripItem
        ' Builds a menu entry whose Tag is the action string later passed to PVButtonClick; the
        ' text "-" yields a separator instead of a clickable item.
        Dim lObjLocal As System.Drawing.Graphics
        Dim lsizTmp As SizeF
        Dim lObjMnuItem As ToolStripItem

        lObjLocal = CreateGraphics()
        ' The text is measured in the system menu font, and the resulting single-precision width
        ' is converted to an integer Width for the item.
        lsizTmp = lObjLocal.MeasureString(lStrText, System.Windows.Forms.SystemInformation.MenuFont)
        lObjLocal.Dispose()

        If lStrText = "-" Then
            lObjMnuItem = New ToolStripSeparator
        Else
            lObjMnuItem = New ToolStripMenuItem(lStrText)
        End If

        If Not IsNothing(lObjImage) Then lObjMnuItem.Image = lObjImage
        If lStrItemName <> "" Then lObjMnuItem.Name = lStrItemName
        lObjMnuItem.Tag = lStrTag
        lObjMnuItem.Width = lsizTmp.Width
        Return lObjMnuItem
    End Function

    ''' <summary>
    ''' Adds a generated item to a drop-down; its clicks go through ToolStripItem_Click, which
    ''' forwards the item's Tag to PVButtonClick.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjToolStripDropDown As System.Windows.Forms.ToolStripDropDown,
                                             ByVal lStrText As String,
                                             ByVal lStrTag As String,
                                             Optional ByVal lStrItemName As String = "",
                                             Optional ByVal lObjImage As Image = Nothing)

        Dim lObjMnuItem As ToolStripItem

        lObjMnuItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lObjMnuItem.Click, AddressOf ToolStripItem_Click
        lObjToolStripDropDown.Items.Add(lObjMnuItem)

    End Sub

    ''' <summary>
    ''' Same as the drop-down overload but targets a context menu strip's top-level items.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjContextMenuStrip As System.Windows.Forms.ContextMenuStrip,
                                             ByVal lStrText As String,
                                             ByVal lStrTag As String,
                                             Optional ByVal lStrItemName As String = "",
                                             Optional ByVal lObjImage As Image = Nothing)
        '
        Dim lObjMnuItem As ToolStripItem

        lObjMnuItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lObjMnuItem.Click, AddressOf ToolStripItem_Click
        lObjContextMenuStrip.Items.Add(lObjMnuItem)

    End Sub

    ''' <summary>
    ''' Same again but nests the new item under an existing menu item, building a submenu.
    ''' </summary>
    Protected Sub PVAddToolStripDropDownItem(ByVal lObjToolStripMenuItem As ToolStripMenuItem,
                                             ByVal lStrText As String,
                                             ByVal lStrTag As String,
                                             Optional ByVal lStrItemName As String = "",
                                             Optional ByVal lObjImage As Image = Nothing)
        'ok dodaje to toolstrip item
        Dim lObjMnuItem As ToolStripItem

        lObjMnuItem = PVCreateToolStripItem(lStrText, lStrTag, lStrItemName, lObjImage)
        AddHandler lObjMnuItem.Click, AddressOf ToolStripItem_Click
        lObjToolStripMenuItem.DropDownItems.Add(lObjMnuItem)

    End Sub

    ''' <summary>
    ''' Name comparison is case-insensitive, only the first matching top-level item is changed, and
    ''' nested submenu items are not searched; no match leaves the menu unchanged.
    ''' </summary>
    Protected Sub PVSetEnabledToolStripItem(ByVal lObjCtxMnuStrip As ContextMenuStrip,
                                            ByVal lStrToolStripItemName As String,
                                            ByVal lBEnabled As Boolean)
        'ustawia klawisz
        Dim lObjMnuTmp As ToolStripItem

        For Each lObjMnuTmp In lObjCtxMnuStrip.Items
            If UCase(lObjMnuTmp.Name) = UCase(lStrToolStripItemName) Then
                'update klawisza
                lObjMnuTmp.Enabled = lBEnabled
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Separators and other item kinds match none of the branches, so their clicks do nothing.
    ''' </summary>
    Private Sub ToolStripItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'obsluga toolstrip Item
        If TypeOf sender Is ToolStripButton Then
            'akcja
            PVButtonClick(CType(sender, ToolStripButton).Tag)
        ElseIf TypeOf sender Is ToolStripDropDownButton Then
            PVButtonClick(CType(sender, ToolStripDropDownButton).Tag)
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
        End If

    End Sub

    ''' <summary>
    ''' Shared handler for value changes: while filling it does nothing, otherwise it calls the
    ''' type-specific hook and then PVKlawisze; with the default hooks, which also call PVKlawisze,
    ''' button state is recomputed twice per change.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        'update combo
        If PVFilling Then Exit Sub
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
        ' Checked again because a hook may itself refill controls, and recomputing state during
        ' that fill is skipped.
        If Not PVFilling Then PVKlawisze()
    End Sub

    ''' <summary>
    ''' ToolBar clicks carry the button in the event arguments, so the Tag is taken from e.Button
    ''' rather than from the sender.
    ''' </summary>
    Protected Sub TBarButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        'akcja button
        PVButtonClick(e.Button.Tag)
    End Sub

    ''' <summary>
    ''' Maps a Button to an action string: known tags pass through, an empty or DEFAULT tag is
    ''' replaced by the upper-cased control name, e.g. a button named btPrint with an empty Tag
    ''' sends BTPRINT, and any other tag passes through unchanged.
    ''' </summary>
    Protected Overridable Sub PVOnButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf sender Is Button Then Exit Sub
        Select Case CType(sender, Button).Tag
            Case "OK", "SAVE", "CLOSE"
                PVButtonClick(CType(sender, Button).Tag)
            Case "", "DEFAULT"
                PVButtonClick(UCase(CType(sender, Button).Name))
            Case Else
                PVButtonClick(CType(sender, Button).Tag)
        End Select
    End Sub

    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'akcja button
        PVOnButtonClick(sender, e)
    End Sub

    ''' <summary>
    ''' Handles both ToolStrip items and the older CMenuItem entries, forwarding the Tag of
    ''' whichever kind sent the click.
    ''' </summary>
    Private Sub MnuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'obslugi menu
        If TypeOf sender Is ToolStripButton Then
            'akcja
            PVButtonClick(CType(sender, ToolStripButton).Tag)
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
        ElseIf TypeOf sender Is PVContextMenu.CMenuItem Then
            PVButtonClick(CType(sender, PVContextMenu.CMenuItem).Tag)
        End If
    End Sub

    ''' <summary>
    ''' Opening a list view's context menu, strip or legacy menu, refreshes enabled states before
    ''' the entries are shown.
    ''' </summary>
    Private Sub MnuToolStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        PVKlawisze()
    End Sub

    Private Sub MnuItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnListViewSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'fill
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnListBoxSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnDateTimePickerValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    Protected Overridable Sub PVOnRbChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If PVFilling Then Exit Sub
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Derived forms test this in their own hooks to ignore change events raised while controls are
    ''' being filled.
    ''' </summary>
    Protected ReadOnly Property PVFilling() As Boolean
        Get
            'ok na razie
            Return mvarPVFormLoading
        End Get
    End Property

    Private Sub frmBaseDbItem_Closed(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' Raises the close notification with no item attached and copies the listener's Cancel
    ''' decision back to the closing arguments, so any subscriber can veto closing, whether from
    ''' CLOSE, OK in Normal mode or the window's close box.
    ''' </summary>
    Private Sub frmBaseDbItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing
        'formularz jest elegancko zamykany
        'ok tutaj odpowiedni rzeczy
        Dim lObjEvent As CFormEvent


        lObjEvent = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, Nothing)
        RaiseEvent PVFormEvent(Me, lObjEvent)

        e.Cancel = lObjEvent.Cancel
    End Sub

    ''' <summary>
    ''' Executes the action named by a Tag: OK and SAVE both validate, call PVFillObject, save Item
    ''' inside BeginTrans and CommitTrans or RollbackTrans, and record the outcome in mvarSaved; OK
    ''' then ends the form while SAVE keeps it open; CLOSE closes; any other tag returns a fresh
    ''' CRet and does nothing here, leaving derived overrides to handle it.
    ''' </summary>
    Protected Overridable Function PVButtonClick(ByVal lStrTag As String) As CRet
        'klikniecie button

        Dim lBIsNew As Boolean = False
        Dim lObjRet As CRet
        Dim lObjCntrl As Control
        Dim lObjRetVal As New CRet


        If Not IsNothing(MdiParent) Then
            If Not Equals(Me, MdiParent.ActiveMdiChild) Then
                'DIE
            End If
        End If

        Select Case lStrTag
            Case "OK" 'OK
                'ok akcja
                'validacja
                lObjRetVal = PVValidateForm()
                'ok sprawdza
                If lObjRetVal.BResult Then
                    'ok tutaj zapisujemy
                    PVFillObject()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    'update
                    lBIsNew = Item.Id = 0
                    'begin
                    Item.BeginTrans()

                    lObjRet = Item.Save()

                    If lObjRet.BResult Then
                        Item.CommitTrans()
                        mvarSaved = True
                    Else
                        Item.RollbackTrans()
                        mvarSaved = False
                    End If

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    If lObjRet.BResult Then

                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        ' In Dialog mode setting DialogResult ends the modal loop and closes the
                        ' form; a modeless Normal form is not closed by DialogResult, hence the
                        ' explicit Close after the event.
                        Select Case mvarShowType
                            Case eShowType.Dialog
                                'sprawdzam czy zapisac
                                Me.DialogResult = System.Windows.Forms.DialogResult.OK

                            Case eShowType.Normal
                                'update form event
                                If lBIsNew Then
                                    'update controls
                                    RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, Item))
                                Else
                                    RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, Item))
                                End If
                                'zamykam
                                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                                ' Close goes through frmBaseDbItem_Closing, so a listener can
                                ' still cancel closing even after a successful save.
                                Me.Close()

                        End Select

                    Else
                        'jakis blad, nie zamykam formularaz
                        lObjRet.MessageBox("", MsgBoxStyle.Information)
                    End If

                    ' The caller receives the save result rather than the validation result, so a
                    ' failed save is reported as a failed CRet.
                    lObjRetVal = lObjRet

                Else
                    'jakis blad nie zamykam formularza
                    Beep()
                    ' On validation failure no save is attempted and the returned CRet is a failed
                    ' one built from lObjRetVal(0).
                    lObjRetVal = New CRet(False, lObjRetVal(0))
                End If

            Case "SAVE" 'SAVE
                'ok akcja
                'validacja
                lObjRetVal = PVValidateForm()
                'ok sprawdza
                If lObjRetVal.BResult Then
                    'ok tutaj zapisujemy
                    PVFillObject()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    'update
                    lBIsNew = Item.Id = 0
                    'begin
                    Item.BeginTrans()

                    lObjRet = Item.Save()

                    If lObjRet.BResult Then
                        Item.CommitTrans()
                        mvarSaved = True
                    Else
                        Item.RollbackTrans()
                        mvarSaved = False
                    End If

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    'update controls
                    If lObjRet.BResult Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        'zapamietuje control z fokusem
                        lObjCntrl = ActiveControl
                        'update formularza
                        'update form event
                        If lBIsNew Then
                            'update controls
                            RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, Item))
                        Else
                            RaiseEvent PVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, Item))
                        End If

                        'ustawiam focus
                        If Not IsNothing(lObjCntrl) AndAlso lObjCntrl.CanFocus Then
                            lObjCntrl.Focus()
                        Else
                            Me.Focus()
                        End If
                        'update klawiszy
                        PVKlawisze() 'lepiej to podbrac
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Else
                        'jakis blad, nie zamykam formularaz
                        lObjRet.MessageBox("", MsgBoxStyle.Information)
                    End If

                    lObjRetVal = lObjRet

                Else
                    'jakis blad nie zamykam formularza
                    Beep()
                    lObjRetVal = New CRet(False, lObjRetVal(0))
                End If

            Case "CLOSE" 'CLOSE
                'zamykam formularz
                Me.Close()

        End Select

        Return lObjRetVal

    End Function

#End Region

    ''' <summary>
    ''' Order matters: PVOnFormLoad first, then handler wiring, then PVFillForm with the loading
    ''' flag set so the change events it triggers are ignored, then PVOnAfterFormLoad, and finally
    ''' PVKlawisze to set the initial button state.
    ''' </summary>
    Private Sub frmBaseItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Exit Sub

        Me.SuspendLayout()
        'load formularza
        PVOnFormLoad()
        'ok pozniej ecology
        AddFormControlHandlers(Me.Controls)
        'ok itemy
        mvarPVFormLoading = True
        PVFillForm()
        mvarPVFormLoading = False
        'ok koncowa faza
        PVOnAfterFormLoad()
        'klawisze
        PVKlawisze()
        ' False resumes layout without forcing an immediate layout pass.
        Me.ResumeLayout(False)
    End Sub

#Region "ITEMS - KOMPONENT (DLA GRIDA jes juz InternalItem)"

    ''' <summary>
    ''' Declared WithEvents so that assigning a new record automatically moves the PVAction
    ''' subscription used by mvarItem_PVAction to that record.
    ''' </summary>
    Protected WithEvents mvarItem As CBaseDbObject
    <Browsable(False)>
    Public Property Item() As CBaseDbObject
        Get
            Item = mvarItem
        End Get
        Set(ByVal Value As CBaseDbObject)
            ' Refresh and DoEvents repaint the form and process pending messages, so other event
            ' handlers can run before the setter returns; the saved flag is then reset because the
            ' new record has no unsaved edits yet.
            mvarItem = Value
            Me.Refresh()
            Application.DoEvents()
            'ok rownie obslugiwane w pvfill
            mvarPVFormLoading = True
            mvarPVFormLoading = False
            'powstala kopia
            mvarSaved = True
        End Set
    End Property

    ''' <summary>
    ''' Assigns the record directly without the repaint, message pumping and saved-flag reset done
    ''' by the Item setter; an argument that is not a CBaseDbObject makes CType throw.
    ''' </summary>
    Public Sub PVSetItem(ByVal lObjItem As Object)
        'update
        mvarItem = CType(lObjItem, CBaseDbObject)
    End Sub

#End Region

#Region "mvarButtons"

    <Browsable(True)>
    Public Property Buttons() As String
        Get
            Buttons = mvarButtons
        End Get
        Set(ByVal vData As String)
            mvarButtons = vData
            ' Visibility uses a substring search of the Buttons text for each button's Tag; for
            ' example, with tags OK, CLOSE and SAVE, the value OK,CLOSE shows the OK and Close
            ' panels and hides the Save panel.
            Me.PanelOk.Visible = InStr(mvarButtons, CStr(BtOk.Tag)) > 0
            Me.PanelClose.Visible = InStr(mvarButtons, CStr(BtClose.Tag)) > 0
            Me.PanelSave.Visible = InStr(mvarButtons, CStr(BtSave.Tag)) > 0
        End Set
    End Property

#End Region

#Region "MAKE READ ONLY"

    ''' <summary>
    ''' Disables every leaf control of the form by recursion, leaving containers enabled; it does
    ''' not change the IsReadOnly flag and returns a new CRet.
    ''' </summary>
    Friend Function MakeReadonly() As CRet
        Dim lObjTmpC As Control
        MakeReadonly = New CRet

        For Each lObjTmpC In Me.Controls
            MakeReadonlyControl(lObjTmpC)
        Next
    End Function

    Private Sub MakeReadonlyControl(ByVal lObjControl As Control)

        'sprawdzamy czy controls ma jakiekolwiek controls
        If lObjControl.Controls.Count > 0 Then

            ' The parameter is reused as the loop variable; this works because the child
            ' collection is evaluated once before the loop starts.
            For Each lObjControl In lObjControl.Controls
                MakeReadonlyControl(lObjControl)
            Next

        Else
            ' TypeName gives the exact runtime class name, so a class derived from ListView or
            ' ToolBar does not match and is simply disabled by the last branch.
            Try
                'ok robimy zwyrpo z checkingiem typow
                If TypeName(lObjControl) = "ListView" Then
                    'usuwam klawisz
                    CType(lObjControl, ListView).ContextMenu = Nothing
                    CType(lObjControl, ListView).ContextMenuStrip = Nothing
                    lObjControl.Enabled = True

                ElseIf TypeName(lObjControl) = "ToolBar" Then
                    lObjControl.Enabled = False

                Else
                    'ok robimy wszystko readonly
                    lObjControl.Enabled = False

                End If
            Catch ex As Exception
                'ok kontrolka
            End Try
        End If

    End Sub

#End Region

    Friend Property IsReadOnly() As Boolean
        Get
            IsReadOnly = mvarIsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mvarIsReadOnly = Value
        End Set
    End Property

#Region "OBSLUGA KLIKNIECE KLAWISZY"
    ''' <summary>
    ''' Besides refreshing button state on every key, Enter is marked handled unless the focused
    ''' control is a TextBox that accepts returns; for keys typed into child controls this handler
    ''' runs only when KeyPreview is enabled.
    ''' </summary>
    Private Sub frmBaseItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
Handles MyBase.KeyPress
        'klikniecie keya
        PVKlawisze()

        If e.KeyChar = Chr(13) Then
            If Not IsNothing(Me.ActiveControl) AndAlso TypeName(Me.ActiveControl) = "TextBox" Then
                '
                If CType(Me.ActiveControl, TextBox).AcceptsReturn Then
                    'ok
                Else
                    'ok
                    e.Handled = True
                End If
            Else
                'ok
                e.Handled = True
            End If

        End If

    End Sub
#End Region

#Region "FOCUS"

    ''' <summary>
    ''' Forwards record actions unchanged, letting listeners react to the record through the form's
    ''' own event.
    ''' </summary>
    Private Sub mvarItem_PVAction(ByVal lObjDbItem As CBaseDbObject, ByVal e As CBaseDbObject.DbAction) _
    Handles mvarItem.PVAction
        RaiseEvent PVDbItemAction(lObjDbItem, e)
    End Sub


    Private Sub frmBaseDbItem_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim lObjFrm As Form

        lObjFrm = CType(sender, Form)
        If lObjFrm.Visible Then
            SetFocusControl(Me, "")
        End If
    End Sub

    ''' <summary>
    ''' Besides the focus call, reactivating a minimized form restores it to a normal window.
    ''' </summary>
    Private Sub frmBaseDbItem_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim lObjFrm As Form
        lObjFrm = CType(sender, Form)
        If lObjFrm.Visible Then
            SetFocusControl(Me, "")
        End If
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Depth-first search under lObjControl for the first focusable control whose Name or Tag
    ''' equals the given text; it focuses and, if possible, selects it, returns True and stops,
    ''' while an empty text returns False at once.
    ''' </summary>
    Private Function SetFocusControl(ByVal lObjControl As Control, ByVal lStrControlTag As String) As Boolean
        Dim lBControl As Boolean = False
        Dim lObjCtrl As Control

        If lStrControlTag = "" Then
            Exit Function

        Else

            For Each lObjCtrl In lObjControl.Controls
                If Not lBControl Then
                    Try
                        ' Exceptions while checking or focusing one control are swallowed and the
                        ' search continues with its next sibling.
                        If (lObjCtrl.Name = lStrControlTag Or lObjCtrl.Tag = lStrControlTag) And lObjCtrl.CanFocus Then
                            'ok mamy jest, focusuje i zamykam
                            lObjCtrl.Focus()
                            If lObjCtrl.CanSelect Then lObjCtrl.Select()
                            lBControl = True
                            Exit For
                        Else
                            ' A match found deeper in the tree sets the flag, and the next
                            ' iteration leaves the loop through the Else branch.
                            lBControl = SetFocusControl(lObjCtrl, lStrControlTag)
                        End If
                    Catch ex As Exception
                        'obsluga
                    End Try
                Else
                    Exit For
                End If
            Next

            SetFocusControl = lBControl
        End If
    End Function

    ''' <summary>
    ''' Lets callers focus a control by Name or Tag, e.g. txtName, wherever it sits among the nested
    ''' containers.
    ''' </summary>
    Public Sub PVSetFocus(ByVal lStrControlTag As String)
        SetFocusControl(Me, lStrControlTag)
    End Sub

    ''' <summary>
    ''' Button state is recomputed after each key release as well as on key press.
    ''' </summary>
    Private Sub frmBaseItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
Handles MyBase.KeyUp
        'klikniecie keya
        PVKlawisze()

    End Sub

#End Region

End Class
