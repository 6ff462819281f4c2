' A data grid text column that never opens an editor and paints its own cells. Paint turns the
' row's value into text through GetText. When full-row selection is off and this column holds the
' grid's current cell, it picks the selection colours. It then passes everything to PVPaintText,
' which fills the background and draws the text in the grid's font. Commit and Abort only defer to
' the base column.
Imports System.ComponentModel

Public Class PVReadOnlyDataGridColumn
    Inherits DataGridTextBoxColumn

    ''' <summary>
    ''' The empty body means a click or keystroke in a cell never shows an edit control, so the
    ''' column stays read-only.
    ''' </summary>
    Protected Overloads Overrides Sub Edit( _
            ByVal source As CurrencyManager, _
            ByVal rowNum As Integer, _
            ByVal bounds As Rectangle, _
            ByVal [readOnly] As Boolean, _
            ByVal instantText As String, _
            ByVal cellIsVisible As Boolean)
    End Sub

    Protected Overloads Overrides Function Commit( _
            ByVal dataSource As System.Windows.Forms.CurrencyManager, _
            ByVal rowNum As Integer) As Boolean
        Dim bRet As Boolean = MyBase.Commit(dataSource, rowNum)
        Return bRet
    End Function

    Protected Overloads Overrides Sub Abort(ByVal rowNum As Integer)

        MyBase.Abort(rowNum)

    End Sub

    Protected Sub PVPaintText(ByVal g As Graphics, ByVal textBounds As Rectangle, ByVal text As String, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Dim rect As Rectangle = textBounds
        Dim fmt As StringFormat = New StringFormat()

        If alignToRight Then
            fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.DirectionRightToLeft
        End If

        ' Maps Left, Center and any other alignment to the StringAlignment values 0 (Near), 1
        ' (Center) and 2 (Far).
        fmt.Alignment = CInt(IIf(Me.Alignment = HorizontalAlignment.Left, 0, _
                                  IIf(Me.Alignment = HorizontalAlignment.Center, 1, 2)))
        fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.NoWrap
        g.FillRectangle(backBrush, rect)
        ' Moving the rectangle down 2 and shrinking its height by 2 keeps the bottom edge in
        ' place, giving a top margin; the width cut adds a 2-pixel margin on the far side.
        rect.Offset(0, 2)
        rect.Height -= 2
        rect.Width -= 2
        g.DrawString(text, Me.DataGridTableStyle.DataGrid.Font, foreBrush, rect, fmt)
        fmt.Dispose()

    End Sub
    Protected Overloads Overrides Sub Paint( _
            ByVal g As Graphics, _
            ByVal bounds As Rectangle, _
            ByVal source As CurrencyManager, _
            ByVal rowNum As Integer, _
            ByVal backBrush As Brush, _
            ByVal foreBrush As Brush, _
            ByVal alignToRight As Boolean)
        Dim mydatagrid As PVReadOnlyDataGrid
        Dim pvtext As String

        ' The owning grid must be a PVReadOnlyDataGrid, since FullRowSelect and the selection
        ' colours are read from it.
        mydatagrid = Me.DataGridTableStyle.DataGrid
        Dim backBrushT As Brush = backBrush
        Dim foreBrushT As Brush = foreBrush
        pvtext = GetText(GetColumnValueAtRow(source, rowNum))
        If Not mydatagrid.FullRowSelect Then
            If rowNum = mydatagrid.CurrentRowIndex Then
                If Me.DataGridTableStyle.GridColumnStyles.Item(mydatagrid.CurrentCell.ColumnNumber).MappingName = Me.MappingName Then
                    backBrushT = New SolidBrush(mydatagrid.SelectionBackColor)
                    foreBrushT = New SolidBrush(mydatagrid.SelectionForeColor)
                End If
            End If
        End If
        PVPaintText(g, bounds, pvtext, backBrushT, foreBrushT, alignToRight)
        ' Brushes are new only when the selection colours were chosen, so the caller's brushes are
        ' never disposed here.
        If Not backBrushT Is backBrush Then
            backBrushT.Dispose()
            foreBrushT.Dispose()
        End If

    End Sub

    Private Function GetText(ByVal value As Object) As String
        Dim tc As TypeConverter

        If IsDBNull(value) Then
            Return NullText
        End If

        ' If formatting throws, for example because the value is not IFormattable, the error is
        ' swallowed and the value falls through to ToString.
        If Not (Format Is Nothing) AndAlso Format.Length > 0 Then
            Try
                Return CType(value, IFormattable).ToString(Format, FormatInfo)
            Catch e As Exception
            End Try
        Else
            tc = New TypeConverter
            If Not (tc Is Nothing) AndAlso tc.CanConvertTo(GetType(String)) Then
                Return CStr(tc.ConvertTo(value, GetType(String)))
            End If
        End If

        If value Is Nothing Then
            Return ""
        End If

        Return value.ToString()
    End Function


End Class
