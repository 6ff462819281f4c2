' Text column style for PVReadOnlyDataGrid whose built-in in-place editor does nothing, leaving
' editing to the grid's overlay TextBox. Paint gets the cell text through GetText and chooses
' selection brushes only for the single current cell when the grid is not in full-row mode. It
' then draws with PVPaintText, which maps the column alignment onto a StringFormat.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

Public Class PVReadOnlyDataGridColumn
    Inherits DataGridTextBoxColumn

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Empty, so the base grid's own edit box never appears; Commit and Abort below only pass
    ''' through to the base.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal [source] As CurrencyManager, _
ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, _
ByVal cellIsVisible As Boolean)

    End Sub

    Protected Overloads Overrides Function Commit(ByVal dataSource As CurrencyManager, _
            ByVal rowNum As Integer) As Boolean
        Dim B As Boolean
        B = MyBase.Commit(dataSource, rowNum)
        Return B
    End Function

    Protected Overloads Overrides Sub Abort(ByVal rowNum As Integer)
        MyBase.Abort(rowNum)
    End Sub

    ' most private members in the parent class are not visible and can't be called or modified
    Protected Sub PVPaintText(ByVal g As Graphics, ByVal textBounds As Rectangle, ByVal text As String, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' a version of PaintText that sets the string alignment from the column alignment.
        Dim r As Rectangle = textBounds
        Dim stringFormat As StringFormat
        stringFormat = New StringFormat()

        If alignToRight Then
            stringFormat.FormatFlags = stringFormat.FormatFlags Or StringFormatFlags.DirectionRightToLeft
        End If

        ' Left maps to Near, Center to Center, and anything else (Right) to Far.
        stringFormat.Alignment = CType(IIf(Me.Alignment = HorizontalAlignment.Left, StringAlignment.Near, IIf(Me.Alignment = HorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Far)), StringAlignment)

        stringFormat.FormatFlags = stringFormat.FormatFlags Or StringFormatFlags.NoWrap
        g.FillRectangle(backBrush, r)
        ' The whole cell is filled first, then the text is drawn in an inset rectangle: bounds (0,
        ' 0, 100, 20) become (0, 2, 98, 18), and NoWrap keeps it on one line.
        r.Offset(0, 2)
        r.Height -= 2
        r.Width -= 2
        g.DrawString(text, MyBase.DataGridTableStyle.DataGrid.Font, foreBrush, r, stringFormat)
        stringFormat.Dispose()
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, _
          ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Dim MyDataGrid As PVReadOnlyDataGrid
        ' CType throws unless this column belongs to a PVReadOnlyDataGrid.
        MyDataGrid = CType(Me.DataGridTableStyle.DataGrid, PVReadOnlyDataGrid)
        Dim B As Brush
        Dim F As Brush
        Dim Text As String

        B = backBrush
        F = foreBrush

        Text = GetText(MyBase.GetColumnValueAtRow(source, rowNum))

        If MyDataGrid.FullRowSelect = False Then
            If rowNum = MyDataGrid.CurrentRowIndex Then
                ' Columns are matched by MappingName, so the highlight goes only to the cell at
                ' the current row and column.
                If Me.DataGridTableStyle.GridColumnStyles.Item(MyDataGrid.CurrentCell.ColumnNumber).MappingName = Me.MappingName Then
                    B = New SolidBrush(MyDataGrid.SelectionBackColor)
                    F = New SolidBrush(MyDataGrid.SelectionForeColor)
                End If
            End If
        End If

        PVPaintText(g, bounds, Text, B, F, alignToRight)
        ' Only brushes created above are disposed; the ones passed in belong to the caller.
        If Not (B Is backBrush) Then B.Dispose()
        If Not (F Is foreBrush) Then F.Dispose()
    End Sub

    Private Function GetText(ByVal value As Object) As String
        ' DBNull shows the column's NullText.
        If IsDBNull(value) Then
            Return NullText
        End If
        If Not (Format = "") Then
            Try
                Return (CType(value, IFormattable)).ToString(Format, FormatInfo)
            Catch ex As Exception
                ' for some reason value is not an IFormattable. 
                ' perhaps the actual type of value was changed on the fly.
            End Try
        Else
            Dim c As TypeConverter = New TypeConverter()
            ' The base TypeConverter can convert to String, so with an empty Format this branch
            ' returns the value's string form, or empty text for Nothing.
            If Not (c Is Nothing) AndAlso c.CanConvertTo(GetType(String)) Then
                Return CType(c.ConvertTo(value, GetType(String)), String)
            End If
        End If

        ' Reached when Format is set but formatting fails; for example, a Nothing value makes the
        ' IFormattable call throw, the exception is swallowed, and an empty string is returned.
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.ToString()
    End Function
End Class
