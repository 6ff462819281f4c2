Imports System.ComponentModel

''' <summary>
''' Column style whose cell value is a CKonto object. The cell shows its NrKonta and is edited
''' as account-number text in a hosted PVDataGridComboBox.
''' </summary>
Public Class PVDataGridColumnKonto
    Inherits DataGridColumnStyle

    ' The PVDataGridComboBox is the "editing control" that will be 
    ' hosted in a grid cell when editing takes place.
    Private WithEvents ObjHostedControl As New PVDataGridComboBox()
    ''' <summary>
    ''' Row passed to the most recent Edit call.
    ''' </summary>
    Private mvarEditRow As Integer
    Private mvarPlanKont As Boolean = False

    ''' <summary>
    ''' Win32 SetFocus, used in Edit to move keyboard focus straight to the combo's window
    ''' handle.
    ''' </summary>
    Public Declare Auto Function SetFocus Lib "User32.dll" (ByVal lHwnd As IntPtr) As Long

    ''' <summary>
    ''' Set True by Edit and cleared by EndEdit.
    ''' </summary>
    Private IsEdited As Boolean = False

    Public Sub New()
        MyBase.New()

        ' Initially, the hosted control should be invisible.
        ObjHostedControl.Visible = False

    End Sub 'New

    Public Event PVDropDown()

    ''' <summary>
    ''' Exposes the hosted combo. A control assigned here is put into a grid only by a later
    ''' SetDataGridInColumn call.
    ''' </summary>
    Public Property [TextBox]() As PVDataGridComboBox
        Get
            Return ObjHostedControl
        End Get
        Set(ByVal Value As PVDataGridComboBox)
            ObjHostedControl = Value
        End Set
    End Property

    ''' <summary>
    ''' The data source is not touched, so the repaint after EndEdit shows the stored value
    ''' again.
    ''' </summary>
    Protected Overrides Sub Abort(ByVal rowNum As Integer)

        HideEditBox()
        EndEdit()

    End Sub 'Abort

    ' Helper method to hide the ObjHostedControl.
    Protected Sub HideEditBox()
        ' Focus is read before hiding, because hiding a focused control moves focus elsewhere
        ' and Focused would then read False.
        Dim Focused As Boolean = ObjHostedControl.Focused

        ObjHostedControl.Visible = False

        ' Focus goes back to the grid only when the editor held it, so hiding never takes
        ' focus from another control. Each link is checked because the column may not yet
        ' belong to a table style or grid.
        If (Focused AndAlso MyBase.DataGridTableStyle IsNot Nothing AndAlso MyBase.DataGridTableStyle.DataGrid IsNot Nothing AndAlso MyBase.DataGridTableStyle.DataGrid.CanFocus) Then
            MyBase.DataGridTableStyle.DataGrid.Focus()

        End If

    End Sub 'HideEditBox

    ' Helper function to Invalidate the grid after attributes relating 
    ' to layout change. 
    Protected Sub EndEdit()

        IsEdited = False
        ' Repaints the column so painted text replaces the editor.
        Invalidate()

    End Sub 'End Edit

    ' This is the core method when updating a value from the hosted control.
    ' Note that one need not be restricted to a DataGridTextBox and can 
    ' host ANY WinForms control.
    Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean

        Dim ret As CRet

        If (mvarPlanKont = False) Then

        End If

        ' We added this code in order to avoid the repetitive 
        ' editing of a cell value. In this case the ESC key
        ' has no effect and there is no escape should we need that.
        ObjHostedControl.Bounds = Rectangle.Empty

        If Not IsEdited Then

        End If

        Try

            ' Here we just replace the datasource value
            ' with the one from the ObjHostedControl
            Dim Cnt As CKonto
            Cnt = New CKonto
            ' Looks up the account by the typed number. The cell is written only when BResult
            ' is True; otherwise it keeps its previous CKonto.
            ret = Cnt.FillByNrKonta(ObjHostedControl.Text)

            If ret.BResult Then
                ' Stores the CKonto object, not the text. GetText later reads Id and NrKonta
                ' from it.
                SetColumnValueAtRow(dataSource, rowNum, Cnt)
                ret = New CRet()
                ' EndEdit runs again below. A second call only clears the flag and repaints.
                EndEdit() ' NOTE: We should call this method from here
            Else
                ret = New CRet(False)
            End If

        Catch ex As Exception
            ret = New CRet(False, ex.Message)
        End Try

        ' NOTE: We should call this method also from here - if an exception occurs
        EndEdit()

        Return True

    End Function 'Commit

    ' Helper method that sets the bounds and properties of the 
    ' hosted control.
    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, _
      ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, _
      ByVal instantText As String, ByVal cellIsVisible As Boolean)

        ' Avoid display flicker - record rectangle occupied by controls 
        ' currently shown so they can be cleared, and then set bounds.
        Dim rcEdit As Rectangle = bounds

        ' Disporportionate to the functionality of the example - here 
        ' the contents of the hosted control are set based on the 
        ' current underlying data value for the cell.
        ObjHostedControl.Text = Me.GetText(Me.GetColumnValueAtRow(source, rowNum))

        ' If the cell that is being edited is visible, then we show the 
        ' hosted control.  If not this means that it is scrolled off the 
        ' viewable part of the grid.
        If (cellIsVisible) Then
            ' The editor covers the whole cell rectangle.
            ObjHostedControl.Bounds = New System.Drawing.Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height)
            ObjHostedControl.Visible = True

            ' Focus is set before BringToFront, so the combo is both focused and
            ' above the grid.
            ObjHostedControl.Focus()
            ObjHostedControl.BringToFront()

        Else
            ' A scrolled-off cell gets its bounds but stays hidden.
            ObjHostedControl.Bounds = rcEdit
            ObjHostedControl.Visible = False
        End If

        mvarEditRow = rowNum   '=+ 28.11.05

        ' REQUIRED: Cause a cell redraw so that the proper grid text will
        '           NOT be shown. Watch for flicker with Update();
        If ObjHostedControl.Visible Then   '=+ 28.11.05

            ' Invalidates the cell under the editor so the grid's painted text is redrawn
            ' behind it.
            Me.DataGridTableStyle.DataGrid.Invalidate(rcEdit)

        End If

        ' Set even when the cell is not visible.
        IsEdited = True

    End Sub 'Edit

    ' Gets the preferred size of a cell based upon the hosted editing 
    ' control.
    ' Note: If the editing control is resizable, then the cell
    ' can be resizable too!
    Protected Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal value As Object) As Size
        ' Width follows the control's current width, not the value. Height follows the combo,
        ' so rows fit the editor.
        Dim FinalSize As New Size(ObjHostedControl.Width, ObjHostedControl.PreferredHeight)

        Return FinalSize

    End Function 'GetPreferredSize

    ' Properly set the minimum height when resizing occurs.
    Protected Overrides Function GetMinimumHeight() As Integer
        Return ObjHostedControl.PreferredHeight

    End Function 'GetMinimumHeight

    ' Properly set the preferred height when resizing occurs.
    Protected Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal value As Object) As Integer

        Return ObjHostedControl.PreferredHeight

    End Function 'GetPreferredHeight

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer)
        Paint(g, bounds, source, rowNum, False)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        ' Paint calls without brushes always use a red background and blue text.
        Paint(g, bounds, source, rowNum, Brushes.Red, Brushes.Blue, alignToRight)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)

        Dim textValue As String = Me.GetText(Me.GetColumnValueAtRow(source, rowNum))
        PaintText(g, bounds, textValue, backBrush, foreBrush, alignToRight)
    End Sub

    ' This method does the work of painting the proper value in
    ' a proper row of the DataGrid.
    Protected Sub PaintText(ByVal g As Graphics, ByVal textBounds As Rectangle, ByVal text As String, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)

        Dim paintBounds As Rectangle = textBounds
        Dim format As New StringFormat()

        If (alignToRight) Then
            ' Right-to-left direction is added on top of the horizontal alignment set below.
            format.FormatFlags = format.FormatFlags Or StringFormatFlags.DirectionRightToLeft
        End If

        '===+ 28.11.05

        ' Set format of string (horizontal alignment).
        format.Alignment = CType(IIf(MyBase.Alignment = HorizontalAlignment.Left, StringAlignment.Near, IIf(MyBase.Alignment = HorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Far)), StringAlignment)
        ' The text stays on one line; longer text is clipped to the cell.
        format.FormatFlags = format.FormatFlags Or StringFormatFlags.NoWrap

        g.FillRectangle(backBrush, paintBounds)

        ' In the TextBox editor, the actual text location begins at (2,2).
        paintBounds.Offset(0, 2)
        ' Moving down 2 pixels matches the text position inside the editor, so the text does
        ' not jump when editing starts.
        paintBounds.Height -= 2

        g.DrawString(text, MyBase.DataGridTableStyle.DataGrid.Font, foreBrush, paintBounds, format)
        format.Dispose()

    End Sub

    ' Returns the proper text based on the value of a cell.
    Private Function GetText(ByVal value As Object) As String
        Dim sRet As String

        Try
            ' A value that is not a CKonto (DBNull or Nothing) throws here and yields
            ' NullText. An Id of 0 or below also yields NullText.
            If (CType(value, CKonto).Id > 0) Then
                sRet = CType(value, CKonto).NrKonta
            Else
                sRet = Me.NullText
            End If
        Catch ex As Exception
            sRet = Me.NullText
        End Try

        Return sRet

    End Function 'GetText

    ' This method adds/removes the host control from the DataGrid when
    ' the column style is added/removed to/from a DataGridTableStyle.
    Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
        ' The base is updated first. The combo is then moved, because a control has a single
        ' parent.
        MyBase.SetDataGridInColumn(value)

        ' Remove it from the previous DataGrid.
        If (Not ObjHostedControl.Parent Is Nothing) Then
            ' Also runs when value is Nothing, so a removed column takes its editor with it.
            ObjHostedControl.Parent.Controls.Remove(ObjHostedControl)
        End If

        If (Not value Is Nothing) Then
            value.Controls.Add(ObjHostedControl)
        End If
    End Sub

    ' A shortcut to obtain the DataGrid that is hosting this 
    ' DataGridColumnStyle.
    Private ReadOnly Property DataGrid() As PVDataGrid
        Get
            ' Requires a PVDataGridTableStyle hosted in a PVDataGrid; otherwise the casts
            ' throw.
            Return Me.DataGridTableStyle.DataGrid
        End Get
    End Property

    ' This method is called when the Grid decides to deselect a 
    ' cell.  Make sure the host control is moved off
    ' the viewable area of the form - we don't want it to show if
    ' the grid is scrolled! One flaw: If the ObjHostedControl receives
    ' focus, then it stays visible and focused.
    Protected Overrides Sub ConcedeFocus()
        ' The combo is shrunk rather than hidden, so Visible keeps the value Edit gave it.
        ObjHostedControl.Bounds = Rectangle.Empty
    End Sub 'ConcedeFocus

    ' This method is called when you want to put a DBNull.Value into the
    ' column.
    Protected Overrides Sub EnterNullValue()
        ' A read-only column ignores null entry.
        If MyBase.ReadOnly Then
            Return
        End If

        ' Don't set the text to the null text unless the ObjHostedControl 
        ' is visible.
        If ObjHostedControl.Visible Then
            ObjHostedControl.Text = MyBase.NullText
            ' This will cause the DataGrid to continue the 
            ' notification process start with the DataGridTextBox.TextChanged
            ' event before the Content of the underlying list has 
            ' been changed. 
            ' Note: This will then set IsEdited = true.

            If Not MyBase.DataGridTableStyle Is Nothing AndAlso _
               Not MyBase.DataGridTableStyle.DataGrid Is Nothing Then
                Me.DataGridTableStyle.DataGrid.PVColumnStartedEditing( _
                   ObjHostedControl.Bounds)
            End If
        End If
    End Sub 'EnterNullValue

    ' Returns the PVDataGridTableStyle that hosts this DataGridColumnStyle.
    Public ReadOnly Property DataGridTableStyle() As PVDataGridTableStyle
        Get
            ' Throws if the column sits in a plain DataGridTableStyle.
            Return CType(MyBase.DataGridTableStyle, PVDataGridTableStyle)
        End Get
    End Property

End Class


''' <summary>
''' Amount column. The format groups digits in threes with literal spaces, and the decimal
''' separator follows the current culture. For example, 1234567.5 shows as 1 234 567.50, and
''' unused leading groups leave blanks that right alignment hides.
''' </summary>
Public Class PVDataGridColumnKwota
    Inherits DataGridTextBoxColumn
    Public Sub New()
        Me.Alignment = HorizontalAlignment.Right
        'ta konstruktor ustawia domyŜlne formatowanie wyświetlanych liczb 
        'The constructor sets the default rendering of displayed numbers.
        Format = "### ### ### ##0.00"
    End Sub
End Class

''' <summary>
''' Hidden from the toolbox and the designer.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
<System.ComponentModel.DesignTimeVisible(False)> _
Public Class PVDataGridComboBox
    Inherits ComboBox

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Windows WM_KEYUP message code.
    ''' </summary>
    Private WM_KEYUP As Integer = &H101

#Region "PVDataGridComboBoxColumn"
    Private Sub PVDataGridComboBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)

    End Sub

    Protected Overloads Overrides Function ProcessKeyMessage(ByRef m As System.Windows.Forms.Message) As Boolean
        ' Any key message carrying the Tab code is reported handled and never reaches default
        ' processing.
        If (m.WParam.ToInt32() = Keys.Tab) Then
            Return True
        Else

            If m.Msg = WM_KEYUP And m.WParam.ToInt32 = Keys.Back Then

            End If
            Return MyBase.ProcessKeyMessage(m)
        End If
    End Function

    ''' <summary>
    ''' Same Tab rule for messages previewed from the combo's child window.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        If m.WParam.ToInt32() = Keys.Tab Then
            Return True
        Else
            Return MyBase.ProcessKeyPreview(m)
        End If
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = &H8 Then
            Dim x As Boolean = True
        End If

        ' Key-up messages reaching this window are discarded before default handling.
        If m.Msg = WM_KEYUP Then
            Return
        End If

        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)

        If Me.Visible = False Then
            Dim x As Boolean = True

        End If

    End Sub

    Protected Overrides Function ProcessKeyEventArgs(ByRef m As System.Windows.Forms.Message) As Boolean

        If m.Msg = WM_KEYUP And m.WParam.ToInt32 = Keys.Back Then

        End If

        Return MyBase.ProcessKeyEventArgs(m)
    End Function ' ProcessKeyEventArgs


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If msg.Msg = WM_KEYUP Then
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

#End Region 'PVDataGridComboBoxColumn

End Class

'***** PVDataGridComboBoxColumn *****
Public Class PVDataGridComboBoxColumn
    Inherits DataGridTextBoxColumn

#Region " Declaration Section "

    ''' <summary>
    ''' Overlays the base column's TextBox. The TextBox still receives the cell text in Edit and
    ''' is then hidden.
    ''' </summary>
    Public WithEvents ColumnComboBox As PVDataGridComboBox
    ''' <summary>
    ''' Source and row of the last Edit, kept because the Leave handler gets no cell arguments.
    ''' </summary>
    Private WithEvents _source As CurrencyManager = Nothing
    Private _rowNum As Integer
    ''' <summary>
    ''' Set by any text change or committed selection. Commit and Leave write only while it is
    ''' set, then clear it so the value is stored once.
    ''' </summary>
    Private _isEditing As Boolean = False

#End Region ' Declaration Section

#Region " Constructor and Destructor "

    Shared Sub New()
    End Sub

    Public Sub New()

        MyBase.New()

        Me.ColumnComboBox = New PVDataGridComboBox
        ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown
        ColumnComboBox.Name = "Combo"

        ' Leave commits the value. The other two handlers mark the cell as being edited.
        AddHandler ColumnComboBox.Leave, AddressOf LeaveComboBox
        AddHandler ColumnComboBox.SelectionChangeCommitted, AddressOf ComboStartEditing
        AddHandler ColumnComboBox.TextChanged, AddressOf TextChangedComboBox
        AddHandler TextBox.VisibleChanged, AddressOf TextBox_VisibleChanged
        AddHandler TextBox.Enter, AddressOf TextBox_Enter

    End Sub

#End Region ' Constructor and Destructor

#Region " Private Methods "

    Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, _
    ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, _
    ByVal cellIsVisible As Boolean)

        ' The base runs first so its TextBox holds the formatted cell text that the combo
        ' copies below.
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)

        _rowNum = rowNum
        _source = source

        ' Sharing the TextBox's parent puts the combo in the same coordinates as bounds.
        ColumnComboBox.Parent = Me.TextBox.Parent
        ColumnComboBox.Location = New Point(bounds.X, bounds.Y)
        ' Only the width follows the cell; the height stays the combo's own.
        ColumnComboBox.Size = New Size(bounds.Width, ColumnComboBox.Size.Height)
        ' The TextChanged handler is detached while the cell text is loaded, so loading alone
        ' does not mark the column as editing.
        RemoveHandler ColumnComboBox.TextChanged, AddressOf TextChangedComboBox
        ColumnComboBox.Text = TextBox.Text
        AddHandler ColumnComboBox.TextChanged, AddressOf TextChangedComboBox
        TextBox.Select()
        ColumnComboBox.Visible = True
        ColumnComboBox.BringToFront()
        ColumnComboBox.Focus()
        ColumnComboBox.SelectAll()
        TextBox.Visible = False    '=+ 28.11.05

        If Not ColumnComboBox.Focused Then
            Dim x As Boolean = True
        End If

    End Sub

    Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, _
    ByVal rowNum As Integer) As Boolean

        If _isEditing Then
            _isEditing = False
            ' Stores the combo's Text string.
            SetColumnValueAtRow(dataSource, rowNum, ColumnComboBox.Text)
        End If

        ' Hidden whether or not anything was written.
        ColumnComboBox.Hide()
        Return True

    End Function 'Commit

    Private Sub ComboStartEditing(ByVal sender As Object, ByVal e As EventArgs)
        _isEditing = True
        ' ColumnStartedEditing marks the cell dirty, so the grid calls Commit when the cell is
        ' left.
        Me.ColumnStartedEditing(CType(sender, Control))

    End Sub 'ComboStartEditing

    Private Sub LeaveComboBox(ByVal sender As Object, ByVal e As EventArgs)
        If _isEditing Then
            SetColumnValueAtRow(_source, _rowNum, ColumnComboBox.Text)
            _isEditing = False
            ' Repaints so the written value appears in place of the hidden combo.
            Invalidate()
            ColumnComboBox.Hide()
        End If
    End Sub 'LeaveComboBox

    Private Sub TextChangedComboBox(ByVal sender As Object, ByVal e As EventArgs)
        _isEditing = True
        Me.ColumnStartedEditing(CType(sender, Control))

        If (ColumnComboBox.Focused) Then
            Dim x As Boolean = True
        End If

    End Sub 'TextChangedComboBox

#End Region ' Private Methods
#Region " Protected Methods "

    ''' <summary>
    ''' Row height follows the combo so it fits in a cell.
    ''' </summary>
    Protected Overrides Function GetMinimumHeight() As Integer
        Return ColumnComboBox.PreferredHeight
    End Function 'GetMinimumHeight

    Protected Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal value As Object) As Integer
        Return ColumnComboBox.PreferredHeight
    End Function 'GetPreferredHeight

#End Region ' Protected Methods
#Region " Public Properties "

#End Region ' Public Properties
#Region " DropDown Event "

    Friend Event DropDown(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub ColumnComboBox_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ColumnComboBox.DropDown
        ' Passes the column, not the combo, as sender.
        RaiseEvent DropDown(Me, New EventArgs())
    End Sub

    Private Sub TextBox_VisibleChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub TextBox_Enter(sender As Object, e As EventArgs)
    End Sub

#End Region ' DropDown Event

End Class 'PVDataGridComboBoxColumn

Public Class PVDataGridTableStyle
    Inherits DataGridTableStyle

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Typed access to the grid. The getter throws if the grid is not a PVDataGrid.
    ''' </summary>
    Public Shadows Property [DataGrid]() As PVDataGrid
        Get
            Return CType(MyBase.DataGrid, PVDataGrid)
        End Get
        Set(ByVal Value As PVDataGrid)
            MyBase.DataGrid = Value
        End Set
    End Property

End Class
