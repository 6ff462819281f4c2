''' <summary>
''' Combines a text box with a drop-down ListView that searches a DataTable loaded from the SQL
''' query in SqlString. Typing builds a RowFilter over every configured column and lists the
''' matching rows of the table's DefaultView. Enter or a double-click in the list pairs the chosen
''' ListViewItem with its DataRow, stores the pair as SelectedItem and raises PVValueChanged. A list
''' index is mapped back to a row through that same DefaultView, so the filter must not change
''' between listing and choosing. Columns must be added and SqlString set before the user types.
''' </summary>
Public Class PVTextBoxCombo
    Public Event PVValueChanged(ByVal lObjSelectedItem As CTextBoxComboItem)
    Dim mvarVisibleListV As Boolean = False 'remember whether the ListView is visible or not
    Dim mvarDataTable As DataTable = Nothing 'The DataTable reference
    Dim mvarTextBoxComboColumns As New CTextBoxComboColumns 'Collection of columns to show in the ListView
    Dim mvarText As String = ""
    Dim mvarSelectedItem As CTextBoxComboItem = Nothing
    Dim mvarSqlString As String = ""
    ''' <summary>
    ''' Only Resize applies this height. Showing the list through VisibleListV uses the ListView's
    ''' current height instead.
    ''' </summary>
    Dim mvarListVHeight As Integer = 150

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PVTextBoxCombo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' The list is hidden first because SetText does nothing while it is visible. Text that was
        ' typed but never chosen is then replaced by the selection's text, or cleared if nothing
        ' is selected.
        VisibleListV = False
        SetText()
    End Sub


    Private Sub PVTextBoxCombo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.SuspendLayout()
        If Me.DesignMode Then 'This is so the window looks good in the designer
            Txt.Width = Me.Width
            Me.Height = Txt.Height
            ListV.Width = Txt.Width
        Else
            Txt.Width = Me.Width
            ListV.Width = Txt.Width
            If VisibleListV Then
                ListV.Height = mvarListVHeight
                Me.Height = Txt.Height + ListV.Height
            Else
                Me.Height = Txt.Height
            End If
        End If
        Me.ResumeLayout()
    End Sub
    Friend Property SqlString() As String
        Get
            Return mvarSqlString
        End Get
        Set(ByVal Value As String)
            mvarSqlString = Value
            ' Setting the query runs it at once and replaces the table that FillListV filters.
            RefreshDataTable()
        End Set
    End Property
    Friend Sub RefreshDataTable()
        mvarDataTable = ObjApp.Db.GetDataTableBySql(SqlString)
    End Sub

    Friend Property VisibleListV() As Boolean
        Get
            Return mvarVisibleListV
        End Get
        Set(ByVal Value As Boolean)
            mvarVisibleListV = Value
            ListV.Visible = Value
            If mvarVisibleListV Then
                ' BringToFront lets the enlarged control overlap neighbouring controls, so the
                ' list is not hidden beneath them.
                Me.Height = Txt.Height + ListV.Height
                Me.BringToFront()
            Else
                Me.Height = Txt.Height
            End If
        End Set
    End Property

    Private Sub Txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt.KeyUp
        Select Case e.KeyCode
            ' Only letters, digits, Delete and Backspace refilter. Other keys, such as space or
            ' punctuation, change the text without updating the list until the next key in this
            ' set.
            Case System.Windows.Forms.Keys.A To System.Windows.Forms.Keys.Z, _
            System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9, _
            System.Windows.Forms.Keys.Delete, _
            System.Windows.Forms.Keys.Back
                If Not VisibleListV Then
                    VisibleListV = True
                End If
                FillListV(Txt.Text)
            Case System.Windows.Forms.Keys.Down
                If Not VisibleListV Then
                    VisibleListV = True
                    FillListV(Txt.Text)
                Else
                    ListV.Focus()
                    ListV.Select()
                    If ListV.Items.Count > 0 Then ListV.Items(0).Selected = True
                End If
        End Select
    End Sub

    Private Sub FillListV(ByVal lStrFiltr As String)
        Dim lObjDataRowView As DataRowView = Nothing
        Dim lObjListViewItem As System.Windows.Forms.ListViewItem = Nothing
        Dim lObjColumn As CTextBoxComboColumn = Nothing
        Dim lStrRowFilter As String = ""

        Me.SuspendLayout()

        ' Headers are rebuilt only when the column count differs, so renaming a column without
        ' changing the count keeps the old header.
        If Columns.Count <> ListV.Columns.Count Then 'Only fill the columns once
            ListV.Columns.Clear()
            For Each lObjColumn In Columns
                ListV.Columns.Add(lObjColumn.Text, lObjColumn.Width, lObjColumn.Alignment)
            Next
        End If
        ListV.Items.Clear() 'Clear the items

        If lStrFiltr <> "" Then
            'Set the RowFilter according to the columns set by the user in Columns.Add()
            For Each lObjColumn In Columns
                ' With columns Name and Code and the text ab, the filter becomes Name LIKE '*ab*'
                ' OR Code LIKE '*ab*', which matches the text anywhere in either column.
                lStrRowFilter &= IIf(lStrRowFilter = "", "", " OR ") & _
                "" & lObjColumn.DataColumnName & " LIKE '*" & EscapeLikeValue(lStrFiltr) & "*' "
            Next
            ' With case-insensitive comparison, the typed text ab also matches AB.
            mvarDataTable.CaseSensitive = False
            Try
                mvarDataTable.DefaultView.RowFilter = lStrRowFilter
            Catch ex As Exception
                'Do nothing. In some cases the DataType in the columns haven't been set
                'correctly, and a RowFilter can't be set. Therefore let's recover from 
                'error and just don't filter the data.
            End Try
        Else
            'Make sure to remove filter if no text to search for
            mvarDataTable.DefaultView.RowFilter = ""
        End If

        ' Items are added in DefaultView order, so list index i is row i of the view, which
        ' OnItemChanged relies on.
        For Each lObjDataRowView In mvarDataTable.DefaultView
            'Create new listviewitem
            lObjListViewItem = New System.Windows.Forms.ListViewItem
            'Loop through columns and add data
            For Each lObjColumn In Columns
                ' The column with Index 0 fills the item text and the others become subitems,
                ' matching the header order built above.
                If lObjColumn.Index = 0 Then
                    lObjListViewItem.Text = Format(lObjDataRowView(lObjColumn.DataColumnName), lObjColumn.FormatString)
                Else
                    'Only add subitems as this is a details listview
                    lObjListViewItem.SubItems.Add(Format(lObjDataRowView(lObjColumn.DataColumnName), lObjColumn.FormatString))
                End If
            Next
            'Add the items to the listview
            ListV.Items.Add(lObjListViewItem)
        Next
        Me.ResumeLayout()
    End Sub

    'Escapes quotes and LIKE wildcards so the typed text is matched literally
    Private Function EscapeLikeValue(ByVal lStrValue As String) As String
        Dim lObjResult As New System.Text.StringBuilder
        For Each lChr As Char In lStrValue
            Select Case lChr
                ' Wildcards are wrapped in brackets and quotes are doubled, so 50% becomes 50[%]
                ' and it's becomes it''s.
                Case "*"c, "%"c, "["c, "]"c
                    lObjResult.Append("[").Append(lChr).Append("]")
                Case "'"c
                    lObjResult.Append("''")
                Case Else
                    lObjResult.Append(lChr)
            End Select
        Next
        Return lObjResult.ToString()
    End Function

    Private Sub ListV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListV.KeyUp
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                ' Enter commits only when exactly one row is selected. VisibleListV is cleared
                ' first because SetText does nothing while the list is shown.
                If ListV.SelectedItems.Count = 1 Then
                    VisibleListV = False
                    OnItemChanged(ListV.SelectedItems(0))
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Escape
                VisibleListV = False
                ' Escape discards the search and restores the text of the current selection.
                SetText()
                Txt.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub ListV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.Leave
        ' When focus leaves the list, the list is hidden and the selection is not changed.
        VisibleListV = False
    End Sub

    Private Sub ListV_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListV.MouseDoubleClick
        If ListV.SelectedItems.Count = 1 Then
            VisibleListV = False
            OnItemChanged(ListV.SelectedItems(0))
        End If
    End Sub

    Private Sub SetText()
        ' This does nothing while the list is visible, so callers hide the list first.
        If Not VisibleListV Then
            If IsNothing(SelectedItem) Then
                Text = ""
            Else
                ' The shown text is the first column's formatted value, taken from the stored
                ' ListViewItem.
                Text = SelectedItem.ListViewItem.Text
            End If
        End If
    End Sub

    Private Sub OnItemChanged(ByVal lObjItem As ListViewItem)
        If Not IsNothing(lObjItem) Then
            ' The row comes from the current DefaultView at the item's index, not from the
            ' ListViewItem itself.
            mvarSelectedItem = New CTextBoxComboItem(lObjItem, mvarDataTable.DefaultView(lObjItem.Index).Row)
            SetText()
            Txt.Focus()
            ' SetText runs before the event, so handlers already see the new Text.
            RaiseEvent PVValueChanged(mvarSelectedItem)
        Else
            ' A missing item clears the selection and still raises PVValueChanged, passing
            ' Nothing.
            mvarSelectedItem = Nothing
            SetText()
            Txt.Focus()
            RaiseEvent PVValueChanged(mvarSelectedItem)
        End If
    End Sub

    Public Overrides Property Text() As String
        Get
            Return mvarText
        End Get
        Set(ByVal Value As String)
            ' The stored value is written to the text box, but typing does not write back. The
            ' getter therefore returns the last value set here, not what is on screen.
            mvarText = Value
            Txt.Text = mvarText
        End Set
    End Property

    Public Property ListVHeight() As Integer
        Get
            Return mvarListVHeight
        End Get
        Set(ByVal Value As Integer)
            mvarListVHeight = Value
        End Set
    End Property

    Public Property SelectedItem() As CTextBoxComboItem
        Get
            Return mvarSelectedItem
        End Get
        Set(ByVal Value As CTextBoxComboItem)
            ' Setting this neither refreshes the text nor raises PVValueChanged. The text catches
            ' up on the next SetText call, such as when focus leaves.
            mvarSelectedItem = Value
        End Set
    End Property
    Friend ReadOnly Property Columns() As CTextBoxComboColumns
        Get
            Return mvarTextBoxComboColumns
        End Get
    End Property

    Friend Class CTextBoxComboColumns
        Inherits CollectionBase
        Friend Function Add(ByVal lObjTextBoxComboColumn As CTextBoxComboColumn) As Integer
            ' The index is the position in the collection, so the first column added gets 0 and
            ' supplies the list item's text.
            lObjTextBoxComboColumn.Index = List.Count
            Return List.Add(lObjTextBoxComboColumn)
        End Function

        Friend Default ReadOnly Property Item(ByVal lIndex As Integer) As CTextBoxComboColumn
            Get
                Return CType(List(lIndex), CTextBoxComboColumn)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Pairs the chosen list entry with its source row, so callers can read columns that are not
    ''' displayed.
    ''' </summary>
    Public Class CTextBoxComboItem
        Dim mvarListViewItem As System.Windows.Forms.ListViewItem = Nothing
        Dim mvarDataRow As System.Data.DataRow = Nothing
        Public Sub New(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, _
        ByVal lObjDataRow As System.Data.DataRow)
            mvarListViewItem = lObjListViewItem
            mvarDataRow = lObjDataRow
        End Sub
        Friend ReadOnly Property ListViewItem() As System.Windows.Forms.ListViewItem
            Get
                Return mvarListViewItem
            End Get
        End Property
        Friend ReadOnly Property DataRow() As System.Data.DataRow
            Get
                Return mvarDataRow
            End Get
        End Property
    End Class
    Public Class CTextBoxComboColumn
        Friend DataColumnName As String = ""
        Friend Text As String = ""
        Friend FormatString As String = ""
        Friend Width As Short = 100
        Friend Alignment As System.Windows.Forms.HorizontalAlignment = System.Windows.Forms.HorizontalAlignment.Left
        ''' <summary>
        ''' This stays -1 until the column is added to Columns.
        ''' </summary>
        Friend Index As Integer = -1
        Public Sub New()


        End Sub
        ''' <summary>
        ''' Text is the header caption and DataColumnName is the table column it reads. An empty
        ''' FormatString is passed to Format as it is.
        ''' </summary>
        Public Sub New(ByVal lStrText As String, _
        ByVal lStrDataColumnName As String, _
        Optional ByVal lWidth As Short = 100, _
        Optional ByVal lAlignment As HorizontalAlignment = HorizontalAlignment.Left, _
        Optional ByVal lStrFormatString As String = "")
            DataColumnName = lStrDataColumnName
            Text = lStrText
            FormatString = lStrFormatString
            Width = lWidth
            Alignment = lAlignment
        End Sub
    End Class
End Class
