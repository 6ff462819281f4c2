' Extends the WinForms DataGrid so that, in full-row mode, cell changes made without the left
' mouse button become a synthetic left click at a fixed x offset. When editing is enabled and
' full-row mode is off, Enter opens a separate TextBox laid over the current cell. That TextBox
' lives in the grid's parent and is placed from GetCellBounds. It reports start, commit and cancel
' through PVDataGridEvent, and a commit first asks PVDataGridValidateColumn handlers to approve
' the text. Column styles of table style 0 are expected to be PVReadOnlyDataGridColumn, whose own
' inline editor does nothing.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Collections
Imports System.Data

Public Class PVReadOnlyDataGrid

    ''' <summary>
    ''' Fixed x, in pixels from the grid's left edge, given to every synthetic mouse-down, and also
    ''' the y offset added to a row's top so the point falls inside that row.
    ''' </summary>
    Const OFFSET = 5
    ''' <summary>
    ''' One overlay editor shared by all cells; it is added to the grid's parent on first edit, not
    ''' to the grid, so only one cell is edited at a time.
    ''' </summary>
    Private WithEvents EditControl As New TextBox
    Private mvarFullRowSelect As Boolean = True
    Private mvarIsEditable As Boolean = False
    ''' <summary>
    ''' Cell being edited, set when the overlay opens and cleared when it hides; the edit events
    ''' report it.
    ''' </summary>
    Private mvarCurrentCellEdit As DataGridCell
    Public Event PVDataGridEvent(ByVal sender As Object, ByVal e As PVDataGridEventArgs)
    Public Event PVDataGridValidateColumn(ByVal sender As Object, ByVal e As PVDataGridValidateEventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        EditControl.Visible = False
        EditControl.Multiline = True
        EditControl.Height = 18
        EditControl.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub HideEditControl()
        Me.EditControl.Visible = False
        Me.CurrentCell = CurrentCell
        mvarCurrentCellEdit = Nothing
    End Sub

    Private Sub StartEdit()
        Dim lValue As Object = Me.Item(Me.CurrentCell)
        Dim lDataGridTextBoxColumn As PVReadOnlyDataGridColumn
        ' Requires at least one table style, and the current column's style must be a
        ' PVReadOnlyDataGridColumn; any other style makes CType throw InvalidCastException.
        lDataGridTextBoxColumn = CType(DirectCast(Me, DataGrid).TableStyles(0).GridColumnStyles(Me.CurrentCell.ColumnNumber), PVReadOnlyDataGridColumn)
        ' The overlay opens only for a non-Nothing value, an editable grid and a column not marked
        ' ReadOnly.
        If Not (IsNothing(lValue)) And Me.IsEditable And Not (lDataGridTextBoxColumn.ReadOnly) Then
            If Not (Me.Parent.Controls.Contains(EditControl)) Then
                Me.Parent.Controls.Add(EditControl)
            End If
            ' Decimals are formatted with the column's Format string so the editor starts with the
            ' text the grid displays; strings are used as they are, and other types go through
            ' ToString.
            If lValue.GetType() Is GetType(String) Then
                Me.EditControl.Text = CType(lValue, String)
            ElseIf lValue.GetType Is GetType(Decimal) Then
                EditControl.Text = Format(lValue, lDataGridTextBoxColumn.Format)
            Else
                EditControl.Text = lValue.ToString()
            End If

            EditControl.BorderStyle = BorderStyle.Fixed3D
            EditControl.TextAlign = lDataGridTextBoxColumn.Alignment

            ' Cell bounds are relative to the grid, so adding the grid's Left and Top converts
            ' them to the parent's coordinates, where the overlay lives; a cell at (40, 18) in a
            ' grid at (10, 100) puts the box at (50, 118), 2 pixels taller than the cell.
            Dim BR As Rectangle = GetCellBounds(Me.CurrentCell)
            ' DO NOT try to place edit control on different place, 
            ' otherwise windows explorer goes crazy when he sees TextBox
            ' out of DataGrid parent
            EditControl.Bounds = New Rectangle(BR.X + Me.Left, BR.Y + Me.Top, BR.Width, BR.Height + 2)
            EditControl.Visible = True
            EditControl.BringToFront()
            EditControl.Focus()
            ' Stored before StartEditCell is raised so its handlers receive the cell being edited.
            Me.mvarCurrentCellEdit = CurrentCell
            RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.StartEditCell, Me.mvarCurrentCellEdit))
        End If
    End Sub

    ''' <summary>
    ''' Losing focus hides the overlay without raising CancelEditCell or CommitEditCell, so clicking
    ''' elsewhere drops the typed text without any event.
    ''' </summary>
    Private Sub EditControl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditControl.Leave
        ' hide edit control when it loses focus
        HideEditControl()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        MyBase.OnCurrentCellChanged(e)

        ' Skipped while the left button is down because a real click is already selecting;
        ' otherwise the synthetic click at the row's top plus OFFSET highlights the new current
        ' row.
        If (Control.MouseButtons <> MouseButtons.Left) And mvarFullRowSelect Then
            Dim BR As Rectangle = GetCellBounds(CurrentCell)
            Dim NewEventMouseDown As New MouseEventArgs(MouseButtons.Left, 0, OFFSET, BR.Y + OFFSET, 0)
            OnMouseDown(NewEventMouseDown)
        End If
    End Sub

    Private Sub PVReadOnlyDataGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Me.mvarFullRowSelect Then
            ' Shift+Up/Down is left to the base grid so range selection keeps working.
            If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) And (Not e.Shift) Then
                If Control.MouseButtons <> MouseButtons.Left Then
                    Dim BR As Rectangle = GetCellBounds(CurrentCell)
                    Dim NewEventMouseDown As New MouseEventArgs(MouseButtons.Left, 0, OFFSET, BR.Y + OFFSET, 0)
                    OnMouseDown(NewEventMouseDown)
                End If
            End If
        Else
            ' Keyboard editing is reachable only when FullRowSelect is off; Keys.Return and
            ' Keys.Enter share the same value.
            If IsEditable Then
                If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Enter Then
                    StartEdit()
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' For cell hits in full-row mode only X is replaced by OFFSET and Y is kept, so a click
        ' anywhere in a row is handled as a click at the row's left edge; headers and other areas
        ' pass through unchanged.
        Dim HTI As DataGrid.HitTestInfo = Me.HitTest(e.X, e.Y)
        If (HTI.Type = DataGrid.HitTestType.Cell) And Me.mvarFullRowSelect Then
            Dim NewEventMouseDown As New MouseEventArgs(e.Button, e.Clicks, OFFSET, e.Y, e.Delta)
            MyBase.OnMouseDown(NewEventMouseDown)
        Else
            MyBase.OnMouseDown(e)
        End If

    End Sub

    Public Property FullRowSelect() As Boolean
        Get
            FullRowSelect = mvarFullRowSelect
        End Get
        Set(ByVal Value As Boolean)
            mvarFullRowSelect = Value

        End Set
    End Property

    Public Property IsEditable() As Boolean
        Get
            IsEditable = mvarIsEditable
        End Get
        Set(ByVal Value As Boolean)
            mvarIsEditable = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the view-order indices of the selected rows, boxed as Integer, or an empty list when
    ''' none is selected; the data source must resolve to a CurrencyManager whose List is a
    ''' DataView, otherwise the casts throw.
    ''' </summary>
    Public Function PVGetSelectedRows() As ArrayList
        Dim AList As New ArrayList
        Dim CM As CurrencyManager
        CM = CType(BindingContext(Me.DataSource, Me.DataMember), CurrencyManager)

        Dim DV As DataView
        DV = CType(CM.List, DataView)
        Dim i As Integer
        For i = 0 To DV.Count - 1
            If Me.IsSelected(i) Then
                AList.Add(i)
            End If
        Next i

        Return AList
    End Function

    Private Sub EditControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditControl.KeyUp


        Select Case e.KeyCode

            Case Keys.Enter, Keys.Return

                Dim ValidateEvent As PVDataGridValidateEventArgs
                ValidateEvent = New PVDataGridValidateEventArgs(EditControl.Text, mvarCurrentCellEdit)
                ' Validate starts False, so unless a handler sets it True, Enter only beeps and
                ' the overlay stays open.
                RaiseEvent PVDataGridValidateColumn(Me, ValidateEvent)
                If ValidateEvent.Validate Then
                    e.Handled = True
                    ' The text is not written to the grid here; CommitEditCell carries only the
                    ' cell, and it is raised before HideEditControl clears that cell.
                    RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.CommitEditCell, Me.mvarCurrentCellEdit))
                    Me.HideEditControl()
                    Me.Focus()
                Else
                    ' beep to indicate error
                    Beep()
                End If
            Case Keys.Escape
                e.Handled = True
                RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.CancelEditCell, Me.mvarCurrentCellEdit))
                Me.HideEditControl()
                Me.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Swallows the Enter and Escape characters so the multiline TextBox does not insert a line
    ''' break; KeyUp does the actual commit or cancel.
    ''' </summary>
    Private Sub EditControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditControl.KeyPress

        Select Case e.KeyChar

            Case ControlChars.Cr
                e.Handled = True
            Case ChrW(27)
                e.Handled = True
        End Select

    End Sub

End Class

''' <summary>
''' Payload of PVDataGridEvent; the parameterless constructor leaves EventType as None and the cell
''' as a default DataGridCell.
''' </summary>
Public Class PVDataGridEventArgs
    Inherits EventArgs

    Private mvarEventType As eDataGridEventType = eDataGridEventType.None
    Private mvarDataGridCell As DataGridCell

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lEventType As eDataGridEventType, ByVal lDataGridCell As DataGridCell)
        MyBase.New()
        mvarEventType = lEventType
        mvarDataGridCell = lDataGridCell
    End Sub

    Public ReadOnly Property EventType() As eDataGridEventType
        Get
            Return mvarEventType
        End Get
    End Property

    Public ReadOnly Property DataGridCell() As DataGridCell
        Get
            Return mvarDataGridCell
        End Get
    End Property

    Public Enum eDataGridEventType
        None = 0
        StartEditCell = 1
        CancelEditCell = 2
        CommitEditCell = 3
    End Enum

End Class

''' <summary>
''' Value is the overlay's raw text; a PVDataGridValidateColumn handler sets Validate to True to
''' accept it.
''' </summary>
Public Class PVDataGridValidateEventArgs
    Inherits EventArgs
    Private mvarDataGridCell As DataGridCell
    Private mvarValidate As Boolean = False
    Private mvarValue As Object

    Public Sub New(ByVal lValue As Object, ByVal lDataGridCell As DataGridCell)
        MyBase.New()
        mvarValue = lValue
        mvarDataGridCell = lDataGridCell
    End Sub

    Public ReadOnly Property DataGridCell() As DataGridCell
        Get
            Return mvarDataGridCell
        End Get
    End Property

    Public ReadOnly Property Value() As Object
        Get
            Return mvarValue
        End Get
    End Property

    Public Property Validate() As Boolean
        Get
            Return mvarValidate
        End Get
        Set(ByVal Value As Boolean)
            mvarValidate = Value
        End Set
    End Property

End Class
