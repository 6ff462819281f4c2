' Extends the WinForms DataGrid with two behaviours. With FullRowSelect on, presses on cells and
' Up/Down moves are replayed as presses at x = OFFSET within that row. With FullRowSelect off and
' IsEditable on, Enter opens a text box over the current cell. Enter in that box raises
' PVDataGridValidateColumn and, if the value is accepted, PVDataGridEvent with CommitEditCell,
' while Esc raises CancelEditCell. mvarCurrentCellEdit links these steps from StartEdit until
' HideEditControl, and PVDataGridEventArgs carries the step kind and cell to listeners.
Imports System.Math
Imports System.Collections.ObjectModel
Imports System.Data.SqlClient


Public Class PVReadOnlyDataGrid
    Inherits System.Windows.Forms.DataGrid

#Region "Declarations"

    Public Event PVDataGridEvent(ByVal sender As Object, ByVal e As PVDataGridEventArgs)
    Public Event PVDataGridValidateColumn(ByVal sender As Object, ByVal e As PVDataGridValidateEventArgs)

    ''' <summary>
    ''' Pixel offset used when a press is replayed near the row's left edge.
    ''' </summary>
    Private Const OFFSET As Integer = 5

    ''' <summary>
    ''' Floating text box placed over a cell while it is edited; mvarCurrentCellEdit holds that cell
    ''' from StartEdit until HideEditControl.
    ''' </summary>
    Private WithEvents EditControl As New TextBox
    Private mvarFullRowSelect As Boolean = True
    Private mvarIsEditable As Boolean = False
    Private mvarCurrentCellEdit As DataGridCell
    Private mvarSelectedRows As New Collection
#End Region


#Region "Initialization"
    Public Sub New()
        MyBase.new()

        With EditControl
            .Visible = False
            ' Multiline lets the fixed 18-pixel height apply; the line breaks Enter would insert
            ' are swallowed in EditControl_KeyPress.
            .Multiline = True
            .Height = 18
            .BorderStyle = BorderStyle.FixedSingle
        End With
    End Sub
#End Region

#Region "Edit functions"
    ''' <summary>
    ''' Clears mvarCurrentCellEdit, so no edited cell is recorded once a commit, cancel or focus
    ''' loss has finished.
    ''' </summary>
    Private Sub HideEditControl()
        EditControl.Visible = False
        Me.CurrentCell = CurrentCell
        mvarCurrentCellEdit = Nothing

    End Sub

    ''' <summary>
    ''' Opens the box only when the current cell holds a value, IsEditable is on and the column is
    ''' not read-only; column styles of TableStyles(0) must be PVReadOnlyDataGridColumn. Strings are
    ''' shown as they are, decimals with the column's Format, and other values via ToString.
    ''' </summary>
    Private Sub StartEdit()
        Dim value As Object = Me.Item(CurrentCell)
        Dim col As PVReadOnlyDataGridColumn = Me.TableStyles(0).GridColumnStyles(CurrentCell.ColumnNumber)
        If Not IsNothing(value) And IsEditable And Not col.ReadOnly Then
            ' The box is added to the grid's parent only once and is reused for later edits.
            If Not Me.Parent.Controls.Contains(EditControl) Then
                Me.Parent.Controls.Add(EditControl)
            End If
            If value.GetType Is GetType(String) Then
                EditControl.Text = CStr(value)
            ElseIf value.GetType Is GetType(Decimal) Then
                EditControl.Text = Format(value, col.Format)
            Else
                EditControl.Text = value.ToString()
            End If
            EditControl.BorderStyle = BorderStyle.Fixed3D
            EditControl.TextAlign = col.Alignment
            Dim Rect As Rectangle = Me.GetCellBounds(CurrentCell)
            EditControl.Bounds = (New Rectangle(Rect.X, Rect.Y, Rect.Width, Rect.Height + 2))
            EditControl.Visible = True
            EditControl.BringToFront()
            EditControl.Focus()
            ' Set before StartEditCell is raised, so the event carries the cell now being edited.
            mvarCurrentCellEdit = Me.CurrentCell
            RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.StartEditCell, mvarCurrentCellEdit))
        End If
    End Sub



    ''' <summary>
    ''' Losing focus hides the box without raising CommitEditCell or CancelEditCell, so handlers see
    ''' neither event in that case.
    ''' </summary>
    Private Sub EditControl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditControl.Leave
        HideEditControl()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As System.EventArgs)
        MyBase.OnCurrentCellChanged(e)
    End Sub
#End Region

#Region "Cell changed and key up"

    Private Sub PVReadOnlyDataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CurrentCellChanged
    End Sub

    ''' <summary>
    ''' With full row selection, Up or Down without Shift replays a left press 5 pixels right and 5
    ''' pixels below the top of the current cell. If the cell's top is at 40, the press lands at (5,
    ''' 45), and OnMouseDown then handles the row. Editing by Enter is reachable only when
    ''' FullRowSelect is off.
    ''' </summary>
    Private Sub PVReadOnlyDataGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'Capture the KeyUp and key down to permit full row selection
        If mvarFullRowSelect Then ' if full row selection
            If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) And Not e.Shift Then
                If Not MouseButtons = Windows.Forms.MouseButtons.Left Then
                    Dim Rec As Rectangle = Me.GetCellBounds(Me.CurrentCell)
                    Dim NewArgs As New System.Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 0, OFFSET, Rec.Y + OFFSET, 0)
                    Me.OnMouseDown(NewArgs)
                End If
            End If
        ElseIf IsEditable Then 'Enable mode edition of DataGrid
            If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Return Then
                StartEdit()
            End If
        End If
    End Sub


#End Region

#Region "Mouse move and down (up)"

    ''' <summary>
    ''' With full row selection on, a press on a cell is passed to the base grid with X moved to
    ''' OFFSET and Y kept, so it acts at the row's left edge; any exception from that base call is
    ''' discarded.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim hti As DataGrid.HitTestInfo = MyBase.HitTest(e.X, e.Y)

        If (hti.Type = DataGrid.HitTestType.Cell) And mvarFullRowSelect Then

            Dim NewArgs As New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, OFFSET, e.Y, e.Delta)
            Try
                MyBase.OnMouseDown(NewArgs)
            Catch ex As Exception
            End Try
        Else
            MyBase.OnMouseDown(e)
        End If

    End Sub

    Private Sub PVReadOnlyDataGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp

    End Sub
#End Region

#Region "Stylee"
    Public Property FullRowSelect() As Boolean
        Get
            Return mvarFullRowSelect
        End Get
        Set(ByVal Value As Boolean)
            mvarFullRowSelect = Value
        End Set
    End Property

    Public Property IsEditable() As Boolean
        Get
            Return mvarIsEditable
        End Get
        Set(ByVal Value As Boolean)
            mvarIsEditable = Value
        End Set
    End Property
#End Region

#Region "Functions"

    ''' <summary>
    ''' Requires the bound list to be a DataView. Returns, in ascending order, the view positions of
    ''' the rows that IsSelected reports; an empty view gives an empty list.
    ''' </summary>
    Public Function PVGetSelectedRows() As ArrayList
        Dim lGetSelectedRows As New ArrayList

        Dim CurrMan As CurrencyManager = BindingContext(Me.DataSource, Me.DataMember)

        Dim dV As DataView = CurrMan.List

        Dim I As Integer

        For I = 0 To dV.Count - 1
            If Me.IsSelected(I) Then
                lGetSelectedRows.Add(I)
            End If
        Next
        Return lGetSelectedRows
    End Function

    ''' <summary>
    ''' Uses the same source as PVGetSelectedRows but returns every position from 0 to Count - 1,
    ''' for example 0, 1, 2 for three rows.
    ''' </summary>
    Public Function PVGetRows() As ArrayList
        Dim lGetSelectedRows As New ArrayList

        Dim CurrMan As CurrencyManager = BindingContext(Me.DataSource, Me.DataMember)

        Dim dV As DataView = CurrMan.List

        Dim I As Integer

        For I = 0 To dV.Count - 1
            lGetSelectedRows.Add(I)
        Next
        Return lGetSelectedRows
    End Function

#End Region

#Region "Edit Control keyup and keypress"

    ''' <summary>
    ''' Enter asks PVDataGridValidateColumn handlers to judge the typed text for the edited cell. If
    ''' they set Validate, CommitEditCell is raised while mvarCurrentCellEdit still holds the cell;
    ''' then the box hides and focus returns to the grid. A rejected value beeps and keeps the box
    ''' open. Esc raises CancelEditCell and closes the box the same way.
    ''' </summary>
    Private Sub EditControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditControl.KeyUp

        Select Case e.KeyCode
            Case 13
                'Try to commit the value

                Dim dgvArgs As New PVDataGridValidateEventArgs(EditControl.Text, mvarCurrentCellEdit)
                RaiseEvent PVDataGridValidateColumn(Me, dgvArgs)

                If dgvArgs.Validate Then
                    e.Handled = True
                    RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.CommitEditCell, mvarCurrentCellEdit))
                    HideEditControl()
                    Me.Focus()
                Else
                    Beep()
                End If

            Case 27 'Escape key
                e.Handled = True
                RaiseEvent PVDataGridEvent(Me, New PVDataGridEventArgs(PVDataGridEventArgs.eDataGridEventType.CancelEditCell, mvarCurrentCellEdit))
                HideEditControl()
                Me.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Swallows the Enter and Esc characters so the multiline box does not take them as input,
    ''' leaving EditControl_KeyUp to act on those keys.
    ''' </summary>
    Private Sub EditControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditControl.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                e.Handled = True
            Case Chr(27)
                e.Handled = True
        End Select

    End Sub

#End Region

End Class

#Region "PVDataGridEventArgs"

''' <summary>
''' Carries the kind of edit step and the affected cell; the parameterless constructor leaves the
''' type as None.
''' </summary>
Public Class PVDataGridEventArgs
    Inherits System.EventArgs

    Public Enum eDataGridEventType
        None = 0
        StartEditCell = 1
        CancelEditCell = 2
        CommitEditCell = 3
    End Enum
    Private mvarEventType As eDataGridEventType = eDataGridEventType.None
    Private mvarDataGridCell As DataGridCell


    Public Sub New()
        MyBase.new()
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

End Class
#End Region
