Imports System.Reflection
Imports PVControls
Imports Xunit

Public Class PVControlsTests
    ''' <summary>
    ''' Key calls the protected Control.OnKeyUp through reflection, so no real window message is
    ''' needed; the tests below expect the grid and its edit box to start, commit and cancel edits
    ''' on key-up.
    ''' </summary>
    Private Shared Sub Key(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ' A shown form with a grid over three rows; column 0 is read-only, column 1 (Decimal) is editable.
    Private Shared Function ShowGrid(f As Form) As PVReadOnlyDataGrid
        Dim t As New DataTable("T")
        t.Columns.Add("Nr", GetType(String))
        t.Columns.Add("Kwota", GetType(Decimal))
        ' Row i holds "Ri" and i + 0.5, so row 1 carries 1.5, the value the edit test expects to
        ' find in the box.
        For i = 0 To 2 : t.Rows.Add("R" & i, i + 0.5D) : Next
        Dim style As New DataGridTableStyle With {.MappingName = "T"}
        style.GridColumnStyles.Add(New PVReadOnlyDataGridColumn With {.MappingName = "Nr", .ReadOnly = True})
        style.GridColumnStyles.Add(New PVReadOnlyDataGridColumn With {.MappingName = "Kwota", .Format = "N2"})
        Dim grid As New PVReadOnlyDataGrid With {.Width = 300, .Height = 150}
        grid.TableStyles.Add(style)
        grid.DataSource = t
        f.Controls.Add(grid)
        ' Showing the form creates the grid's window before the tests set CurrentCell, select rows
        ' or send keys.
        f.Show()
        Return grid
    End Function

    <Fact>
    Public Sub PickerShowsValueAsIsoDate()
        Using f As New Form, p As New PVDtPicker
            f.Controls.Add(p)
            f.Show()
            p.Value = New Date(2024, 3, 5)
            ' The expected text is fixed in year-month-day form, whatever the machine's date
            ' format is.
            Assert.Equal("2024-03-05", p.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PickerTurnsKeypadMinusIntoMinus()
        Using p As New PVDtPicker
            ' This is a WM_KEYDOWN (&H100) for key code 109, the keypad minus; ProcessKeyEventArgs
            ' takes the Message by reference, and reflection writes the changed value back into
            ' args, where 189 (the main-keyboard minus) is expected.
            Dim args As Object() = {Message.Create(IntPtr.Zero, &H100, New IntPtr(109), IntPtr.Zero)}
            GetType(PVDtPicker).GetMethod("ProcessKeyEventArgs", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, args)
            Assert.Equal(189, DirectCast(args(0), Message).WParam.ToInt32())
        End Using
    End Sub

    <Fact>
    Public Sub GridSelectsWholeRowsAndReportsThem()
        Using f As New Form
            Dim grid = ShowGrid(f)
            grid.CurrentCell = New DataGridCell(2, 1)
            ' FullRowSelect keeps its default here, and the rows reported are expected in
            ' ascending order: row 0 added by Select, then the current row 2.
            grid.Select(0)
            Assert.Equal(New Object() {0, 2}, grid.PVGetSelectedRows().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub EditIsValidatedThenCommitted()
        Using f As New Form
            Dim grid = ShowGrid(f)
            ' Editing needs FullRowSelect off and IsEditable on; Enter then adds the edit TextBox
            ' to the form itself, where exactly one is expected.
            grid.FullRowSelect = False
            grid.IsEditable = True
            grid.CurrentCell = New DataGridCell(1, 1)
            Dim log As New List(Of String)
            AddHandler grid.PVDataGridEvent, Sub(s, e) log.Add($"{e.EventType} {e.DataGridCell.RowNumber},{e.DataGridCell.ColumnNumber}")
            AddHandler grid.PVDataGridValidateColumn, Sub(s, e) e.Validate = True

            Key(grid, Keys.Enter)
            Dim box = f.Controls.OfType(Of TextBox)().Single()
            Assert.True(box.Visible)
            ' The box shows the cell value in the column's N2 format under the current culture, so
            ' the expectation is built with the same ToString call.
            Assert.Equal(1.5D.ToString("N2"), box.Text)
            Key(box, Keys.Enter)

            Assert.False(box.Visible)
            ' A validated Enter hides the box and logs exactly one start and one commit, both at
            ' row 1, column 1.
            Assert.Equal({"StartEditCell 1,1", "CommitEditCell 1,1"}, log)
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyColumnRejectedValueAndEscapeDoNotCommit()
        Using f As New Form
            Dim grid = ShowGrid(f)
            grid.FullRowSelect = False
            grid.IsEditable = True
            Dim log As New List(Of String)
            AddHandler grid.PVDataGridEvent, Sub(s, e) log.Add(e.EventType.ToString())
            AddHandler grid.PVDataGridValidateColumn, Sub(s, e) e.Validate = (CStr(e.Value) <> "x")

            grid.CurrentCell = New DataGridCell(1, 0)
            ' Enter on the read-only column 0 raises no event at all, not even StartEditCell.
            Key(grid, Keys.Enter)
            Assert.Empty(log)

            grid.CurrentCell = New DataGridCell(1, 1)
            Key(grid, Keys.Enter)
            Dim box = f.Controls.OfType(Of TextBox)().Single()
            box.Text = "x"
            Key(box, Keys.Enter)
            ' A rejected value keeps the box open; Escape then closes it with CancelEditCell, and
            ' no CommitEditCell is logged.
            Assert.True(box.Visible)
            Key(box, Keys.Escape)

            Assert.False(box.Visible)
            Assert.Equal({"StartEditCell", "CancelEditCell"}, log)
        End Using
    End Sub
End Class
