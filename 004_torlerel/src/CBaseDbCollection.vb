' CBaseDbCollection.vb - akcje dla kolekcji obiektow bazodanowych

Option Explicit On

Imports System.Xml

''' <summary>
''' Base for collections of database-backed items: each item's Index mirrors its list position,
''' removed items with a positive Id are queued in mvarDeletedItems, and Save writes the items first
''' and then deletes the queued ones.
''' </summary>
Public MustInherit Class CBaseDbCollection
    Inherits CollectionBase

#Region "Enums"
    ''' <summary>
    ''' Actions that derived classes test in IsAllow; the base IsAllow denies every one of them.
    ''' </summary>
    Public Enum SecAction
        Add
        Edit
        View
        Delete
    End Enum
#End Region

#Region "Private"
    Private mvarParent As CBaseDbObject = Nothing

    'wszystkie elementy, ktore nalezy skasowac z bazy danych
    Protected mvarDeletedItems As New Collection

    ''' <summary>
    ''' Set once the list has been loaded from the database or XML, or after a successful Save;
    ''' FillCollection decides whether to reload from the list's contents, not from this flag.
    ''' </summary>
    Protected mvarFilled As Boolean = False
    ''' <summary>
    ''' Connection used by FillCollection; starts as ObjApp.Db unless a constructor supplies another
    ''' one or the parent has one.
    ''' </summary>
    Protected mvarDb As CDb = Nothing

    ''' <summary>
    ''' Last file name given to LoadFromXmlFile; SaveAsXmlFile falls back to it when it is called
    ''' with an empty name.
    ''' </summary>
    Private mvarXmlFileName As String = ""
#End Region

#Region "Tables"
    'Nazwa Tabeli
    Protected MustOverride Function TableName() As String

    'CBaseDbObject indexed items
    Protected MustOverride Function GetDbObjectItem(ByVal lIntId As Integer, _
        ByVal lObjParent As CBaseDbObject) As CBaseDbObject
#End Region

    ''' <summary>
    ''' True while MoveItemUp or MoveItemDown runs, so that their RemoveAt is not treated as a
    ''' deletion in OnRemoveComplete.
    ''' </summary>
    Private mvarMoveItem As Boolean = False

#Region "Ctor"
    Friend Sub New()
        ' mvarDb is still Nothing at this point, so the application-wide database is always the
        ' starting default; the other constructors may replace it afterwards.
        If IsNothing(mvarDb) Then mvarDb = ObjApp.Db
        mvarFilled = False
    End Sub

    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        mvarDb = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        If Not IsNothing(lObjParent) Then
            ' The parent's Db is taken only when it is present; otherwise the default from New()
            ' stays.
            If Not IsNothing(lObjParent.Db) Then mvarDb = lObjParent.Db
        End If
        ' Goes through the Parent property; the list is still empty here, so no items are updated
        ' yet.
        Parent = lObjParent
    End Sub
#End Region

#Region "Filling"
    ''' <summary>
    ''' Progress event raised by FillCollection once per fetched row, with the 1-based row number
    ''' and the total row count.
    ''' </summary>
    Public Event PVFilling(ByVal lRow As Integer, ByVal lRows As Integer)

    Protected Overridable Sub OnFilling(ByVal lRow As Integer, ByVal lRows As Integer)
        RaiseEvent PVFilling(lRow, lRows)
    End Sub
#End Region

    'wypelnienie elementu ListViewItem
    Protected Overridable Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjItem As CBaseDbObject)
    End Sub

    ''' <summary>
    ''' Hook called after each item is appended by Add, including the items loaded by FillCollection
    ''' and FillFromXmlNode.
    ''' </summary>
    Protected Overridable Sub AfterAdd(ByVal e As CBaseDbObject)
    End Sub

    Friend Function GetTableName() As String
        Return TableName()
    End Function

    'nazwa kolekcji jako element XMLowy
    Protected Overridable Function InnerName() As String
        ' Unless ToString or InnerName is overridden, this is the runtime type name, and
        ' LoadFromXmlFile expects the file's top-level element to carry exactly this name.
        Return ToString()
    End Function

    'informacje o kolekcji
    '*********************
    Protected Overridable ReadOnly Property ParentFieldName() As String
        Get
            ' An empty value means FillCollection does not filter rows by the parent.
            Return ""
        End Get
    End Property

    Protected Overridable ReadOnly Property PrimaryKeyFieldName() As String
        Get
            ' Column selected by the generated queries; FillCollection still reads the result
            ' column named Id.
            Return "Id"
        End Get
    End Property

    Protected Overridable ReadOnly Property SqlSelect() As String
        Get
            ' A non-empty value replaces the generated query entirely; SqlWhere and OrderBy are
            ' still appended to it.
            Return ""
        End Get
    End Property

    'daje uprawnienie do wykonania akcji na kolekcji
    Public Overridable Function IsAllow(ByVal lSecAction As SecAction) As Boolean
        Return False
    End Function

    'wirtualna tabela wypelniona danymi kolekcji
    Public Overridable Function VirtualDataTable() As DataTable
        Dim lTable As New DataTable(TableName())
        ' A blank item (Id -1, no parent) is created only to describe the columns; the same
        ' variable is then reused as the loop variable.
        Dim lObjItem As CBaseDbObject = GetDbObjectItem(-1, Nothing)
        Dim lRow As DataRow

        lObjItem.FillVirtualDataTableColumns(lTable.Columns)

        ' One row per item in list order; an empty collection gives a table with columns but no
        ' rows.
        For Each lObjItem In Me
            lRow = lTable.NewRow
            lObjItem.FillVirtualDataRow(lRow)

            lTable.Rows.Add(lRow)
        Next lObjItem

        Return lTable
    End Function

    Protected Overridable ReadOnly Property SqlWhere() As String
        Get
            ' Condition text without the keyword; FillCollection prefixes WHERE or AND, depending
            ' on the query form.
            Return ""
        End Get
    End Property

    Protected Overridable Function OrderBy() As String
        ' Appended verbatim, so an override must include the ORDER BY keyword itself.
        Return ""
    End Function

    Protected Overridable Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, _
        ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        ' The base returns Nothing, so Add in FillFromXmlNode throws on the first child and the
        ' load reports a failed CRet unless a derived class overrides this.
        Return Nothing
    End Function

#Region "Komunikacja XMLowa"
    Protected Shared Function GetNewXmlElement(ByVal lObjXmlDoc As XmlDocument, _
        ByVal lStrName As String, ByVal lStrValue As String) As XmlElement
        Dim lObjXmlElement As XmlElement = _
            lObjXmlDoc.CreateElement(lStrName)

        lObjXmlElement.InnerText = lStrValue
        Return lObjXmlElement
    End Function


    Public Function FillFromXmlNode(ByVal lObjXmlElement As XmlElement) As CRet
        Dim lRet As New CRet
        Dim lItem As CBaseDbObject
        Dim lObjXmlChild As XmlElement

        Try
            ' Clear runs OnClear, which queues every item with a positive Id for deletion; the
            ' queue is replaced right after, so reloading does not delete the old records.
            List.Clear()
            mvarDeletedItems = New Collection

            ' Each child becomes one item through the XML overload of GetDbObjectItem with the
            ' current parent; a child node that is not an element fails the cast and ends the
            ' load.
            For Each lObjXmlChild In lObjXmlElement.ChildNodes
                lItem = GetDbObjectItem(lObjXmlChild, Parent)

                Add(lItem)
            Next lObjXmlChild
            ' Reached only when every child was added; after an exception the items added so far
            ' stay in the list.
            mvarFilled = True
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    Protected Function FillXmlNode(ByVal lObjXmlDoc As XmlDocument, _
        ByRef lObjXmlElement As XmlElement) As CRet
        Dim lRet As New CRet

        Try
            Dim lItem As CBaseDbObject
            For Each lItem In List
                lObjXmlElement.AppendChild(lItem.GetObjectAsXmlNode(lObjXmlDoc))
            Next
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    Public Function GetObjectAsXmlNode(ByVal lObjXmlDoc As XmlDocument) As XmlElement
        Dim lObjXmlElement As XmlElement = _
            lObjXmlDoc.CreateElement(InnerName)

        ' If FillXmlNode fails, the element is still returned, holding the children appended
        ' before the failure.
        FillXmlNode(lObjXmlDoc, lObjXmlElement)

        Return lObjXmlElement
    End Function

    Public Function SaveAsXmlFile( _
                    ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet()
        Dim lObjXmlDoc As New XmlDocument

        Try
            Dim lObjXmlElement As XmlElement = GetObjectAsXmlNode(lObjXmlDoc)

            lObjXmlDoc.AppendChild(lObjXmlElement)

            ' An empty name reuses the file last passed to LoadFromXmlFile.
            If lStrFileName = "" Then
                lObjXmlDoc.Save(mvarXmlFileName)
            Else
                lObjXmlDoc.Save(lStrFileName)
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    Public Function LoadFromXmlFile(ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet()
        Dim lObjXmlDoc As New XmlDocument

        Try
            lObjXmlDoc.Load(lStrFileName)

            ' Item(InnerName()) finds the top-level element with the collection's element name; if
            ' the names differ it is Nothing, and FillFromXmlNode catches the resulting error and
            ' reports failure.
            lRet = Me.FillFromXmlNode(lObjXmlDoc.Item(InnerName()))
            If lRet.BResult Then mvarFilled = True
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)

            ' Only load or parse errors reach here; a failure inside FillFromXmlNode returns
            ' normally and leaves the flag as it was.
            mvarFilled = False
        End Try

        'Pamietamy ostatnia nazwe pliku!
        mvarXmlFileName = lStrFileName

        Return lRet
    End Function
#End Region

#Region "Items"
    Public Function Add(ByVal lObjItem As CBaseDbObject) As Integer
        ' Index is set to the current count before appending, so it equals the new position;
        ' Parent is forced to the collection's parent.
        lObjItem.Index = List.Count
        lObjItem.Parent = Parent

        Add = List.Add(lObjItem)

        AfterAdd(lObjItem)
    End Function

    Public Sub Remove(ByVal lObjItem As CBaseDbObject)
        ' Removal goes by the item's stored Index, not by reference; an out-of-range Index is
        ' ignored, otherwise OnRemoveComplete queues the item and renumbers the rest.
        If (lObjItem.Index >= 0) And _
            (lObjItem.Index <= (List.Count - 1)) Then
            List.RemoveAt(lObjItem.Index)
        End If
    End Sub

    'zamiana indeksow
    Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
        ' Only positions from lIntStartIndex onward are renumbered, since items before a removal
        ' or replacement keep their places.
        Dim lIntIndex As Integer

        'Przenumerowanie indexow zachowanie kolejnosci listy
        For lIntIndex = lIntStartIndex To List.Count - 1
            CType(List.Item(lIntIndex), CBaseDbObject).Index = lIntIndex
        Next lIntIndex
    End Sub

    'przesun kod elementu w gore
    Public Sub MoveItemUp(ByVal lObjItem As CBaseDbObject)
        mvarMoveItem = True

        Try
            ' Item 0 cannot move up. Example: the item at 2 is removed, still holds Index 2
            ' because renumbering skips removed items, and is reinserted at 1.
            If ((lObjItem.Index > 0)) And _
                ((lObjItem.Index <= (List.Count - 1))) Then
                List.RemoveAt(lObjItem.Index)
                List.Insert(lObjItem.Index - 1, lObjItem)

                ' Insert does not renumber, because OnInsertComplete is not overridden, so the
                ' whole list is renumbered here.
                ReindexItems()
            End If
        Catch ex As Exception
        End Try

        ' Reset outside the Try so that later removals count as deletions again, even after an
        ' exception.
        mvarMoveItem = False
    End Sub

    'przesun kod elementu w dol
    Public Sub MoveItemDown(ByVal lObjItem As CBaseDbObject)
        mvarMoveItem = True

        Try
            ' The last item cannot move down; after removal the item is reinserted one past its
            ' old Index, for example from 1 to 2.
            If (lObjItem.Index >= 0) And _
                    ((lObjItem.Index < (List.Count - 1))) Then
                List.RemoveAt(lObjItem.Index)
                List.Insert(lObjItem.Index + 1, lObjItem)

                ReindexItems()
            End If
        Catch ex As Exception
        End Try


        mvarMoveItem = False
    End Sub

    Friend Sub SetSortFieldFromIndex()
        Dim lCBaseDbItem As CBaseDbItemSort

        Try
            ' An item that is not a CBaseDbItemSort raises a cast error; it is swallowed, leaving
            ' earlier items updated and later ones unchanged.
            For Each lCBaseDbItem In List
                lCBaseDbItem.Sort = lCBaseDbItem.Index
            Next lCBaseDbItem
        Catch ex As Exception

        End Try
    End Sub

    Default Public Overridable Property Item(ByVal Index As Integer) As CBaseDbObject
        Get
            ' An out-of-range index yields Nothing instead of an exception.
            If (Index >= 0) And _
                (Index <= (List.Count - 1)) Then
                Return List.Item(Index)
            End If
            Return Nothing
        End Get
        Set(ByVal lObjItem As CBaseDbObject)
            ' The new item takes the collection's parent and this Index, and OnSetComplete
            ' renumbers from here; the replaced item is not queued for deletion.
            lObjItem.Parent = Parent
            lObjItem.Index = Index
            List.Item(Index) = lObjItem
        End Set
    End Property


    'Zwraca item po id
    Public ReadOnly Property ItemById(ByVal lIntId As Integer) _
            As CBaseDbObject
        Get
            ' Linear search returning the first item with the given Id, or Nothing when there is
            ' none; the property name itself serves as the loop variable.
            For Each ItemById In List
                If ItemById.Id = lIntId Then Return ItemById
            Next
            Return Nothing
        End Get
    End Property

    'Zwraca true jezeli item o takim Id istnieje
    Public Function ExistId(ByVal lId As Integer) As Boolean
        For Each lObjItem As CBaseDbObject In List
            If lObjItem.Id = lId Then
                Return True
            End If
        Next

        Return False
    End Function

    'ostatni element listy
    Public ReadOnly Property LastItem() As CBaseDbObject
        Get
            ' Nothing for an empty list, as in FirstItem.
            If List.Count > 0 Then
                Return List.Item(List.Count - 1)
            End If
            Return Nothing
        End Get
    End Property

    'pierwszy element listy
    Public ReadOnly Property FirstItem() As CBaseDbObject
        Get
            If List.Count > 0 Then
                Return List.Item(0)
            End If
            Return Nothing
        End Get
    End Property

    'pobranie informacji o skasowanych w aplikacji elementach
    Friend ReadOnly Property DeletedItems() As Collection
        Get
            ' Items removed or cleared since the last successful Save or reload; Save calls Delete
            ' on each one.
            Return mvarDeletedItems
        End Get
    End Property
#End Region

#Region "Kolekcja"
    Public Property Parent() As CBaseDbObject
        Get
            Return mvarParent
        End Get
        Set(ByVal Value As CBaseDbObject)
            ' Assigning the parent also reassigns every current item's Parent.
            mvarParent = Value

            Dim lObjItem As CBaseDbObject
            For Each lObjItem In List
                lObjItem.Parent = mvarParent
            Next lObjItem
        End Set
    End Property
#End Region

#Region "Ogolne"
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' Moves are excluded, so reordering never queues items; items with Id 0 or less are
        ' dropped without being queued.
        If Not (mvarMoveItem) Then
            'gdy element posiada Id to idzie do listy skasowanych
            If (CType(value, CBaseDbObject).Id > 0) Then _
                mvarDeletedItems.Add(value)
        End If

        ' Example: removing position 1 from four items renumbers the former items 2 and 3 to 1 and
        ' 2.
        ReindexItems(index)
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ReindexItems(index)
    End Sub

    ''' <summary>
    ''' Runs before the list is emptied, so every item with a positive Id is queued; FillCollection
    ''' and FillFromXmlNode replace the queue afterwards.
    ''' </summary>
    Protected Overrides Sub OnClear()
        Dim lObjItem As CBaseDbObject

        For Each lObjItem In List
            If lObjItem.Id > 0 Then
                mvarDeletedItems.Add(lObjItem)
            End If
        Next lObjItem
    End Sub

    'zapisanie wszystkich elementow
    Public Function Save() As CRet
        Dim lRet As New CRet()
        Dim lObjItem As CBaseDbObject

        For Each lObjItem In List
            ' Items are saved in list order, and the loop stops at the first failure, leaving
            ' later items unsaved.
            lRet = lObjItem.Save()
            If Not lRet.BResult Then Exit For
        Next lObjItem

        ' Deletions run only after every save succeeded, and the queue is emptied only if every
        ' delete succeeded.
        If lRet.BResult Then
            'kasowanie usunietych
            For Each lObjItem In mvarDeletedItems
                lRet = lObjItem.Delete()
                If Not lRet.BResult Then Exit For
            Next lObjItem
            If lRet.BResult Then mvarDeletedItems = New Collection
        End If

        ' A successful Save counts as loaded even if FillCollection never ran.
        If (lRet.BResult And Not Filled) Then
            mvarFilled = True
        End If

        Return lRet
    End Function

    'Wycofanie Id dla zapisywanych elementow, gdy nie nastapilo
    'zakonczenie transakcji
    Friend Sub RollbackId()
        Dim lCBaseDbItem As CBaseDbObject

        For Each lCBaseDbItem In List
            ' Each item restores its own Id.
            lCBaseDbItem.RollbackId()
        Next lCBaseDbItem
    End Sub
#End Region

    Friend Property Db() As CDb
        Get
            Return mvarDb
        End Get
        Set(ByVal Value As CDb)
            mvarDb = Value
        End Set
    End Property

    Friend ReadOnly Property CurrentUser() As CUser
        Get
            ' Reads the user from the collection's database, so Db must be set.
            Return Db.CurrentUser
        End Get
    End Property

    'wypelnienie listy SqL
    Public Overridable Sub FillCollection(Optional ByVal bRefresh As Boolean = False)
        Dim lDataAdapter As New SqlClient.SqlDataAdapter
        Dim lCommand As SqlClient.SqlCommand
        Dim lTable As New DataTable
        Dim lRow As DataRow
        Dim lItem As CBaseDbObject
        Dim lStrWhere As String = ""
        Dim lIntCounter As Integer = 0

        ' An already-loaded list is kept unless bRefresh is True; an empty list is always queried.
        If List.Count > 0 And Not bRefresh Then Exit Sub

        If Not IsNothing(Parent) Then
            ' An empty list whose parent has Id 0 is not queried, so the list and Filled stay
            ' unchanged.
            If List.Count = 0 And Parent.Id = 0 Then Exit Sub
        End If

        ' Same reset as in FillFromXmlNode: the deletions queued by OnClear are discarded.
        List.Clear()
        mvarDeletedItems = New Collection

        lCommand = mvarDb.CreateCommand()
        'Określamy transakcje
        If Not IsNothing(Parent) Then
            ' With a parent, the parent's transaction is used even when it is Nothing; only
            ' without a parent does the database's active transaction apply.
            lCommand.Transaction = Parent.DbTran
        ElseIf mvarDb.Trans Then
            lCommand.Transaction = mvarDb.DbTran
        End If

        If SqlSelect <> "" Then
            If SqlWhere <> "" Then lStrWhere = " WHERE " & SqlWhere
            lCommand.CommandText = _
                SqlSelect & " " & lStrWhere & " " & _
                OrderBy()
        ElseIf ParentFieldName <> "" And Not IsNothing(Parent) Then
            If SqlWhere <> "" Then lStrWhere = " AND " & SqlWhere
            ' Example: with ParentFieldName IdDokumentu, Parent.Id 5 and SqlWhere "Typ = 2", the
            ' text reads SELECT Id FROM the table WHERE IdDokumentu = 5 AND Typ = 2, followed by
            ' OrderBy().
            lCommand.CommandText = _
                "SELECT " & PrimaryKeyFieldName & " " & _
                "FROM " & TableName() & " " & _
                "WHERE " & ParentFieldName & " = " & Parent.Id & " " & lStrWhere & " " & _
                OrderBy()
        Else 'nie ma ogrniczen
            If SqlWhere <> "" Then lStrWhere = " WHERE " & SqlWhere

            lCommand.CommandText = _
                "SELECT " & PrimaryKeyFieldName & " " & _
                "FROM " & TableName() & " " & lStrWhere & " " & _
                OrderBy()
        End If

        lDataAdapter.SelectCommand = lCommand
        lDataAdapter.Fill(lTable)

        'wypełnienie danymi tej listy
        For Each lRow In lTable.Rows
            lIntCounter += 1
            OnFilling(lIntCounter, lTable.Rows.Count)

            ' Each row's Id column builds an item; Nothing or a non-positive Id is skipped, so the
            ' row count and the item count can differ.
            lItem = GetDbObjectItem(CType(lRow("Id"), Integer), Parent)
            If Not (lItem Is Nothing) Then
                If lItem.Id > 0 Then Add(lItem)
            End If
        Next lRow

        ' Set even when no rows came back.
        mvarFilled = True
    End Sub

    Public ReadOnly Property Filled() As Boolean
        Get
            Return mvarFilled
        End Get
    End Property

#Region "Fill Objects"
    Public Sub FillListV(ByRef lObjLstV As ListView, Optional ByVal lIntImageIndex As Integer = 0)
        lObjLstV.SuspendLayout()
        lObjLstV.Items.Clear()

        Dim lListVItem As ListViewItem
        Dim lObjItem As CBaseDbObject

        'wypełnienie danymi tej listy
        For Each lObjItem In List
            lListVItem = New ListViewItem
            PVFillListVItem(lListVItem, lObjItem)
            lObjLstV.Items.Add(lListVItem)

            ' With a state image list the image goes to StateImageIndex, otherwise to ImageIndex;
            ' every row gets the same image.
            If Not (lObjLstV.StateImageList Is Nothing) Then
                lListVItem.StateImageIndex = lIntImageIndex
            Else
                lListVItem.ImageIndex = lIntImageIndex
            End If
        Next lObjItem

        lObjLstV.ResumeLayout()
    End Sub

    Public Sub FillCbo(ByRef lObjCbo As ComboBox, _
                        Optional ByVal lObjSelectedItem As CListItem = Nothing, _
                        Optional ByVal lObjFirstItem As CListItem = Nothing)
        lObjCbo.SuspendLayout()
        lObjCbo.Items.Clear()

        ' The optional placeholder always comes first, ahead of the collection's items.
        If Not IsNothing(lObjFirstItem) Then
            lObjCbo.Items.Add(lObjFirstItem)
        End If

        Dim lObjCListItem As CListItem
        Dim lObjItem As CBaseDbObject

        'wypełnienie danymi tej listy
        For Each lObjItem In List
            ' The entry keeps the item's Id and Index so that a selection can be matched back to
            ' the item.
            lObjCListItem = New CListItem(lObjItem.Id, lObjItem.Index, lObjItem.ToText)
            lObjCbo.Items.Add(lObjCListItem)

            ' Matching is by Id or by Index; when several items match, the last one added stays
            ' selected.
            If (Not IsNothing(lObjSelectedItem)) AndAlso _
                ((lObjSelectedItem.Id = lObjItem.Id) Or _
                 (lObjSelectedItem.Index = lObjItem.Index)) Then
                lObjCbo.SelectedItem = lObjCListItem
            End If
        Next lObjItem


        ' Falls back to the first entry, which is lObjFirstItem when one was given.
        If (IsNothing(lObjCbo.SelectedItem) And _
            lObjCbo.Items.Count > 0) Then
            lObjCbo.SelectedIndex = 0
        End If

        lObjCbo.ResumeLayout()
    End Sub
#End Region

End Class
