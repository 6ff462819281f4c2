''' <summary>
''' Text box with a drop-down ListView for picking a row from a DataTable: setting SqlString loads
''' the table, typing in Txt filters its DefaultView on every configured column, and Enter or a
''' double-click in the list stores the chosen row as SelectedItem and raises PVValueChanged. The
''' ListView is built in code and, when shown, is added to the host form's Controls just below this
''' control, so this control's own height does not clip it. Columns and SqlString must be set before
''' the user types, because FillListV reads both.
''' </summary>
Public Class PVComboBoxList
    ''' <summary>
    ''' Also raised, with Nothing, when OnItemChanged gets no item.
    ''' </summary>
    Public Event PVValueChanged(lObjSelectedItem As CPVComboBoxItem)
    Private mvarVisibleListV As Boolean = False
    Private mvarDataTable As DataTable = Nothing
    Dim mvarComboBoxColumns As New CPVComboBoxColumns()
    ''' <summary>
    ''' Committed text; typing changes only Txt.Text, so SetText can restore this value when the
    ''' list is dismissed.
    ''' </summary>
    Private mvarText As String = ""
    Private mvarSelectedItem As CPVComboBoxItem = Nothing
    Private mvarSqlString As String = ""
    Private mvarListVHeight As Integer = 150

    Friend Class CPVComboBoxColumns
        Inherits CollectionBase

        Friend Default ReadOnly Property Item(lIndex As Integer) As CPVComboBoxColumn
            Get
                Return CType(Me.List(lIndex), CPVComboBoxColumn)
            End Get
        End Property

        ''' <summary>
        ''' Index is the position before insertion, so the first column gets 0 and three columns get
        ''' 0, 1, 2; FillListV puts column 0 into the item's Text and the rest into SubItems.
        ''' </summary>
        Friend Function Add(lObjComboBoxColumn As CPVComboBoxColumn) As Integer

            lObjComboBoxColumn.Index = List.Count
            Return Me.List.Add(lObjComboBoxColumn)

        End Function

    End Class

    ''' <summary>
    ''' Links the shown ListViewItem to the DataRow it was built from, so callers can read any
    ''' column, not only the displayed ones.
    ''' </summary>
    Public Class CPVComboBoxItem

        Private mvarListViewItem As ListViewItem = Nothing
        Private mvarDataRow As DataRow = Nothing

        Public Sub New(lObjListViewItem As ListViewItem, lObjDataRow As DataRow)

            mvarListViewItem = lObjListViewItem
            mvarDataRow = lObjDataRow

        End Sub

        Friend ReadOnly Property ListViewItem As ListViewItem
            Get
                Return mvarListViewItem
            End Get
        End Property

        Friend ReadOnly Property DataRow As DataRow
            Get
                Return mvarDataRow
            End Get
        End Property

    End Class

    ''' <summary>
    ''' DataColumnName must name a column of the loaded DataTable, because it is used both in the
    ''' row filter and to read each value; FormatString is passed to VB Format.
    ''' </summary>
    Public Class CPVComboBoxColumn

        Friend DataColumnName As String = ""
        Friend [Text] As String = ""
        Friend FormatString As String = ""
        Friend Width As Short = 100
        Friend Alignment As HorizontalAlignment = HorizontalAlignment.Left
        Friend Index As Integer = -1

        Public Sub New()

        End Sub

        Public Sub New(lStrText As String, lStrDataColumnName As String, Optional lWidth As Short = 100, Optional lAlignment As HorizontalAlignment = HorizontalAlignment.Left, Optional lStrFormatString As String = "")

            DataColumnName = lStrDataColumnName
            [Text] = lStrText
            FormatString = lStrFormatString
            Width = lWidth
            Alignment = lAlignment

        End Sub

    End Class

    Private Class frmDropDown
        Inherits Form
        Protected Overrides ReadOnly Property CreateParams() As CreateParams
            Get
                Dim result As CreateParams = MyBase.CreateParams
                ' Assigns rather than ORs, so these two bits replace any extended styles from the
                ' base CreateParams.
                result.ExStyle = 134217728 Or 128
                Return result
            End Get
        End Property
    End Class

    ''' <summary>
    ''' CreateNewListV both assigns ListV and returns it; the list's TabIndex is copied from this
    ''' control once, at this point.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ListV = CreateNewListV()

    End Sub

    ''' <summary>
    ''' ListV may sit in the form's Controls rather than this control's, so it is disposed here
    ''' explicitly; the IsDisposed check skips it if the form has already disposed it.
    ''' </summary>
    Private Sub PVComboBoxList_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try

            If Me.Disposing Then
                If ListV IsNot Nothing AndAlso Not ListV.IsDisposed Then ListV.Dispose()
            End If

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Hides the list only when focus did not move into it, and sets ListV.Visible directly instead
    ''' of using VisibleListV, whose setter would focus Txt again; SetText drops any text that was
    ''' typed but not committed.
    ''' </summary>
    Private Sub PVTextBoxCombo_Leave(sender As Object, e As EventArgs) Handles Me.Leave

        If ListV.Visible And Not ListV.Focused Then
            ListV.Visible = False
            SetText()
        End If

    End Sub

    ''' <summary>
    ''' Both branches keep the height equal to Txt's, because the list is drawn on the form, not
    ''' inside this control.
    ''' </summary>
    Private Sub PVTextBoxCombo_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Me.SuspendLayout()

        If Me.DesignMode Then

            Txt.Width = Me.Width
            Me.Height = Txt.Height

        Else

            Txt.Width = Me.Width

            If VisibleListV Then
                Me.Height = Txt.Height
            Else
                Me.Height = Txt.Height
            End If

        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Each assignment runs the query at once through RefreshDataTable.
    ''' </summary>
    Friend Property SqlString As String
        Set(value As String)
            mvarSqlString = value
            RefreshDataTable()
        End Set
        Get
            Return mvarSqlString
        End Get
    End Property

    ''' <summary>
    ''' Replaces the table, so any earlier RowFilter is lost and an existing SelectedItem still
    ''' holds a DataRow of the old table.
    ''' </summary>
    Friend Sub RefreshDataTable()

        mvarDataTable = MdlMain.ObjApp.Db.GetDataTableBySql(SqlString)

    End Sub

    ''' <summary>
    ''' Showing places ListV at this control's form-relative position, moved down by its height,
    ''' adds it to the form once and brings it to the front; if FindForm returns Nothing, ListV is
    ''' added nowhere. Hiding resets the height and focuses Txt.
    ''' </summary>
    Friend Property VisibleListV() As Boolean
        Set(ByVal value As Boolean)
            Dim lPoint As New Point()

            mvarVisibleListV = value

            If mvarVisibleListV Then

                lPoint = GetPositionInForm(Me)

                ListV.Location = New Point(lPoint.X, lPoint.Y + Me.Height)

                If Not IsNothing(Me.FindForm()) Then
                    If Not Me.FindForm().Controls.Contains(ListV) Then
                        Me.FindForm().Controls.Add(ListV)
                        ListV.BringToFront()
                    End If
                End If

                ListV.Visible = value

            Else

                ListV.Visible = value
                Me.Height = Txt.Height
                Txt.Focus()
            End If
        End Set
        Get
            Return mvarVisibleListV
        End Get
    End Property

    ''' <summary>
    ''' Adds each ancestor's Location to the control's own until it reaches one whose type name
    ''' matches the form's Name, ignoring case. For example, a control at (10,5) in a panel at
    ''' (20,30) on the form gives (30,35). If the form's type name differs from its Name, the form's
    ''' own Location is added as well.
    ''' </summary>
    Private Function GetPositionInForm(ByVal lControl As Control) As Point

        Dim lPnt As Point = lControl.Location
        Dim lCtrl As Control = lControl.Parent
        Dim lForm As Form = Me.FindForm()

        While Not IsNothing(lCtrl) AndAlso UCase(TypeName(lCtrl)) <> UCase(lForm.Name)
            lPnt.Offset(lCtrl.Location.X, lCtrl.Location.Y)
            lCtrl = lCtrl.Parent
        End While

        Return lPnt

    End Function

    ''' <summary>
    ''' Letters, top-row digits, Delete and Backspace reopen and refilter the list on each key
    ''' release; number-pad digits, space and punctuation do not. Down opens the list if needed,
    ''' moves focus into it and selects the first row.
    ''' </summary>
    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles Txt.KeyUp

        Select Case e.KeyCode

            Case Keys.A To Keys.Z, Keys.D0 To Keys.D9, Keys.Delete, Keys.Back

                If Not ListV.Visible Then VisibleListV = True

                FillListV(Txt.Text)

            Case Keys.Down

                If Not ListV.Visible Then
                    VisibleListV = True
                    FillListV(Txt.Text)
                End If

                ListV.Focus()

                If ListV.Items.Count > 0 Then
                    ListV.Items(0).Selected = True
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Columns are rebuilt only when their count differs from ListV's, so renaming a column while
    ''' keeping the same count does not show up.
    ''' </summary>
    Private Sub FillListV(lStrFiltr As String)

        Dim lObjDr As DataRowView = Nothing
        Dim lObjItem As ListViewItem = Nothing
        Dim lObjColumn As CPVComboBoxColumn = Nothing
        Dim lStrFilter As String = ""

        Me.SuspendLayout()

        If Not (Me.Columns.Count = ListV.Columns.Count) Then
            ListV.Columns.Clear()
            For Each lObjColumn In Me.Columns
                ListV.Columns.Add(lObjColumn.Text, CInt(lObjColumn.Width), lObjColumn.Alignment)
            Next
        End If

        ListV.Items.Clear()

        If lStrFiltr <> "" Then

            ' Builds one LIKE per column, joined by OR, with '*' wildcards and quotes doubled. For
            ' example, columns Kod and Nazwa with the text ab give Kod LIKE '*ab*'  OR Nazwa LIKE
            ' '*ab*' ; CaseSensitive False then makes the match ignore case.
            For Each lObjColumn In Me.Columns
                lStrFilter = lStrFilter &
                   CStr(IIf(lStrFilter = "", "", " OR ")) &
                    "" & lObjColumn.DataColumnName & " LIKE '*" & Replace(lStrFiltr, "'", "''") & "*' "
            Next

            mvarDataTable.CaseSensitive = False

            mvarDataTable.DefaultView.RowFilter = lStrFilter

        Else
            mvarDataTable.DefaultView.RowFilter = ""

        End If

        ' Items are added in DefaultView order, and OnItemChanged relies on this to map an item's
        ' Index back to its row.
        For Each lObjDr In mvarDataTable.DefaultView
            lObjItem = New ListViewItem()

            For Each lObjColumn In Me.Columns
                If lObjColumn.Index = 0 Then
                    lObjItem.Text = Format(lObjDr(lObjColumn.DataColumnName), lObjColumn.FormatString)
                Else
                    lObjItem.SubItems.Add(Format(lObjDr(lObjColumn.DataColumnName), lObjColumn.FormatString))
                End If
            Next

            ListV.Items.Add(lObjItem)
        Next

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Created in CreateNewListV, not by the designer; its event handlers are attached there with
    ''' AddHandler.
    ''' </summary>
    Dim ListV As ListView

    ''' <summary>
    ''' Enter commits only when exactly one row is selected, and the list is hidden before
    ''' OnItemChanged runs. Escape restores the committed text, discarding what was typed.
    ''' </summary>
    Private Sub ListV_KeyUp(sender As Object, e As KeyEventArgs)

        Select Case e.KeyCode

            Case Keys.Enter

                If ListV.SelectedItems.Count = 1 Then
                    VisibleListV = False
                    OnItemChanged(ListV.SelectedItems(0))
                End If

                e.Handled = True

            Case Keys.Escape

                VisibleListV = False
                SetText()
                Txt.Focus()
                e.Handled = True

        End Select

    End Sub

    ''' <summary>
    ''' Any loss of focus closes the list, and the VisibleListV setter returns focus to Txt.
    ''' </summary>
    Private Sub ListV_LostFocus(sender As Object, e As EventArgs)
        VisibleListV = False
    End Sub

    Private Sub ListV_Leave(sender As Object, e As EventArgs)
        VisibleListV = False
    End Sub

    Private Sub ListV_MouseDoubleClick(sender As Object, e As MouseEventArgs)

        If ListV.SelectedItems.Count = 1 Then
            VisibleListV = False
            OnItemChanged(ListV.SelectedItems(0))
        End If

    End Sub

    ''' <summary>
    ''' Shows column 0 of the selected row, because FillListV stored that column in the item's Text.
    ''' </summary>
    Private Sub SetText()

        If IsNothing(SelectedItem) Then
            Text = ""
        Else
            Text = SelectedItem.ListViewItem.Text
        End If

    End Sub

    ''' <summary>
    ''' Finds the row by the item's Index in DefaultView, which holds only while the RowFilter used
    ''' to fill the list is unchanged. A Nothing item clears the selection, and the event still
    ''' fires.
    ''' </summary>
    Private Sub OnItemChanged(lObjItem As ListViewItem)

        If Not IsNothing(lObjItem) Then
            mvarSelectedItem = New CPVComboBoxItem(lObjItem, mvarDataTable.DefaultView(lObjItem.Index).Row)
            SetText()
            Txt.Focus()
            RaiseEvent PVValueChanged(mvarSelectedItem)
        Else
            mvarSelectedItem = Nothing
            SetText()
            Txt.Focus()
            RaiseEvent PVValueChanged(mvarSelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' Reading returns the committed value, not what is currently typed in Txt; writing updates
    ''' both.
    ''' </summary>
    Public Overrides Property Text As String
        Set(ByVal lStrText As String)
            mvarText = lStrText
            Txt.Text = mvarText
        End Set
        Get
            Return mvarText
        End Get
    End Property

    Public Property ListVHeight As Integer

        Set(ByVal lIntListVHeight As Integer)
            mvarListVHeight = lIntListVHeight
        End Set

        Get
            Return mvarListVHeight
        End Get

    End Property

    ''' <summary>
    ''' Setting this neither changes Text nor raises PVValueChanged.
    ''' </summary>
    Public Property SelectedItem As CPVComboBoxItem
        Set(ByVal value As CPVComboBoxItem)
            mvarSelectedItem = value
        End Set

        Get
            Return mvarSelectedItem
        End Get
    End Property

    Friend ReadOnly Property Columns As CPVComboBoxColumns
        Get
            Return mvarComboBoxColumns
        End Get
    End Property

    ''' <summary>
    ''' Size is fixed here at 550 by 260 and MultiSelect is off, which the single-selection checks
    ''' in the Enter and double-click handlers rely on.
    ''' </summary>
    Private Function CreateNewListV() As ListView

        ListV = New ListView()
        ListV.Dock = DockStyle.None
        ListV.FullRowSelect = True
        ListV.HideSelection = False
        ListV.Location = New Point(0, 0)
        ListV.MultiSelect = False
        ListV.Name = "ListV"
        ListV.Size = New Size(550, 260)
        ListV.TabIndex = Me.TabIndex
        ListV.UseCompatibleStateImageBehavior = False
        ListV.View = View.Details
        ListV.Visible = False
        AddHandler ListV.MouseDoubleClick, AddressOf ListV_MouseDoubleClick
        AddHandler ListV.KeyUp, AddressOf ListV_KeyUp
        AddHandler ListV.Leave, AddressOf ListV_Leave
        AddHandler ListV.LostFocus, AddressOf ListV_LostFocus

        Return ListV

    End Function

    Private Sub Txt_LostFocus(sender As Object, e As EventArgs) Handles Txt.LostFocus

        Dim lBln As Boolean = True

    End Sub

End Class
