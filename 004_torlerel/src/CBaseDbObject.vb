Imports System.Xml
Imports System.Data.SqlClient

''' <summary>
''' Base class for objects stored as one row of a SQL Server table named by TableName. It loads a
''' row into its fields, saves by INSERT or UPDATE chosen by Id, deletes, and round-trips the same
''' state through XML. Derived classes extend the column list, parameters, row mapping and XML by
''' overriding the matching Overridable members and calling the base versions.
''' </summary>
Public MustInherit Class CBaseDbObject
    Inherits CObject

#Region "Member variables"
    Private mvarNewUpDateTime As Date

    Private mvarId As Integer
    ''' <summary>
    ''' Defaults to the construction time. Insert overwrites it, and so does any Fill that finds a
    ''' row.
    ''' </summary>
    Private mvarCrDateTime As DateTime = Now
    Private mvarUpDateTime As DateTime = Now
    Private mvarOwnerId As Integer = 0
    ''' <summary>
    ''' Set from the found Id by FillByParent, FillByAny and FillByUniId, and cleared by a
    ''' successful Delete. Fill, FillByField(s) and FillByStringField leave it unchanged.
    ''' </summary>
    Private mvarIs As Boolean = False
    ''' <summary>
    ''' Id captured by Save while a transaction is open. RollbackId copies it back, so a new object
    ''' returns to its pre-insert Id when the transaction is rolled back.
    ''' </summary>
    Private mvarRollbackId As Integer = 0
    Private mvarUniId As Integer = 0
    Protected mvarDb As CDb
    ''' <summary>
    ''' Path of the last XML file loaded. SaveAsXmlFile writes here when called with an empty file
    ''' name.
    ''' </summary>
    Private mvarXmlFile As String = ""

    Private mvarParent As CBaseDbObject

#End Region

    ''' <summary>
    ''' Table name that is pasted unquoted into every SQL statement built by this class.
    ''' </summary>
    Protected MustOverride Function TableName() As String

    ''' <summary>
    ''' Rodzic tego obiektu (np. w strukturze drzewa)
    ''' </summary>
    Public Property Parent() As CBaseDbObject
        Get
            Return mvarParent
        End Get
        Set(ByVal Value As CBaseDbObject)
            mvarParent = Value
            ' Assigning Nothing leaves the current Db as it is. Assigning a parent makes this
            ' object share the parent's connection.
            If Not IsNothing(mvarParent) Then
                Db = mvarParent.Db
            End If
        End Set
    End Property
    ''' <summary>
    ''' Walks up the Parent chain recursively and returns the first object that has no parent. The
    ''' chain must not loop back on itself, or the recursion never ends.
    ''' </summary>
    Public ReadOnly Property TopParent() As CBaseDbObject
        Get
            If Not IsNothing(mvarParent) Then
                Return mvarParent.TopParent
            Else
                Return Me
            End If
        End Get
    End Property

#Region "Constructors"
    ''' <summary>
    ''' Konstruktor klasy.
    ''' </summary>
    Friend Sub New()
        If IsNothing(mvarDb) Then
            ' Falls back to the connection returned by ObjApp.Db().
            mvarDb = ObjApp.Db()
        End If
    End Sub
    Sub New(ByVal lObjDb As CDb)
        mvarDb = lObjDb
    End Sub
    Protected Sub New(ByVal lParent As CBaseDbObject)
        ' lParent must not be Nothing, because its Db is read before anything else. The Parent
        ' setter then copies the same Db again.
        Me.New(lParent.Db)

        Parent = lParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        ' Zero or negative Ids skip the query, leaving an empty object with Id 0.
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

#End Region

#Region "Events"
    Enum DbAction
        DbActionAdd
        DbActionUpdate
        DbActionDelete
        DbActionFill
    End Enum
    ''' <summary>
    ''' Raised by Save after a successful insert or update and by Delete after a successful delete.
    ''' Fill operations never raise it; DbActionFill only reaches OnDbError.
    ''' </summary>
    Public Event PVAction(ByVal lObjDbItem As CBaseDbObject, ByVal e As DbAction)
    Public Event Progress(ByVal lPercent As Integer, ByVal lStrStatusText As String, ByVal lStrWindowTitle As String)

    ' ======================================================================
    ' Metoda nazwy wewnątrz NZNamespace.NZClass. Metoda jest wykorzystywana 
    ' podczas zapisywania obiektu do postaci XML oraz przy odczycie po to, 
    ' by każda klasa zachowywała swoją nazwę
    ' ======================================================================
    Protected Overridable Function InnerName() As String
        ' Runtime class name of the object. It names the XML root in GetObjectAsXmlNode and is the
        ' root looked up by LoadFromXmlFile, so saving and loading must resolve to the same name.
        Return TypeName(Me)
    End Function

    ' ========================================================================
    ' Metoda nazwy tej klasy tym czytelna dla użytkownika. Metoda powinna być 
    ' przeładowana w poszczególnych klasach potomnych
    ' ========================================================================
    Public Overridable Function FriendName() As String
        Return TypeName(Me)
    End Function

    ' ========================================================================
    ' Metoda obsługi błędu na polu bazy danych
    ' ========================================================================
    Protected Overridable Function OnDbError(ByVal lObjException As Exception, ByVal lDbAction As DbAction) As CRet
        ' Turns any database exception into a failed CRet carrying the exception message. Every
        ' Fill, Save and Delete routes its caught exceptions here, so an override can translate
        ' errors per action.
        Return New CRet(False, lObjException.Message)
    End Function
    ' ========================================================================
    ' Informacja o bieżącym postępie
    ' ========================================================================
    Protected Overridable Sub OnProgress(ByVal lPercent As Integer, ByVal lStrStatusText As String, ByVal lStrWindowTitle As String)
        RaiseEvent Progress(lPercent, lStrStatusText, lStrWindowTitle)
    End Sub
#End Region

    'To jest identyfikator unikalny dla danego typu obiektu. Dla innego typu obiektu taki sam identyfikator może występować
    'Jak na razie w programie jest to używane do przechowywania obiektów-załączników. Każdy załącznik jest identyfikowany 
    'przez swój Id (Ksiegi.Id) oraz identyfikator typu obiektu, do którego ten załącznik należy (Ksiegi.UniId)
    Overridable Property UniId() As Integer
        Get
            Return mvarUniId
        End Get
        Set(ByVal Value As Integer)
            mvarUniId = Value
        End Set
    End Property

    Enum eUniObjectType

        None = 0

        Osiedle = 1
        Nieruchomosc = 2
        Budynek = 3
        Lokal = 4

        PozycjaSlownika = 7
        Sprawa = 8
        Umowa = 9

    End Enum
    ''' <summary>
    ''' The base class reports None. Derived classes return their own member of eUniObjectType.
    ''' </summary>
    Overridable ReadOnly Property UniObjectType As eUniObjectType
        Get
            Return eUniObjectType.None
        End Get
    End Property

    ''' <summary>
    ''' No-op in the base class; it returns a default CRet.
    ''' </summary>
    Overridable Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Return New CRet()
    End Function 'CreateDefaultValues

#Region "Members filling"
    ''' <summary>
    ''' Declares the four base columns, typed like the backing fields. The names must match those
    ''' written by FillVirtualDataRow. Overrides should call this and then add their own columns.
    ''' </summary>
    Overridable Sub FillVirtualDataTableColumns(ByVal lObjDataTableColumns As DataColumnCollection)
        lObjDataTableColumns.Add("Id", mvarId.GetType)
        lObjDataTableColumns.Add("CrDateTime", mvarCrDateTime.GetType)
        lObjDataTableColumns.Add("UpDateTime", mvarUpDateTime.GetType)
        lObjDataTableColumns.Add("OwnerId", mvarOwnerId.GetType)

    End Sub

    Overridable Sub FillVirtualDataRow(ByVal lObjRow As DataRow)
        ' Writes the current field values into a row whose columns were created by
        ' FillVirtualDataTableColumns.
        lObjRow("Id") = mvarId
        lObjRow("CrDateTime") = mvarCrDateTime
        lObjRow("UpDateTime") = mvarUpDateTime
        lObjRow("OwnerId") = mvarOwnerId

    End Sub

    ' ==========================================================
    ' Wypełnij w postaci właściwości tego obiektu wartościami z 
    ' odpowiednich pól bazy danych
    ' ==========================================================
    Protected Overridable Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        ' Id is not read here; every caller sets mvarId from the row before calling. A DBNull in
        ' these columns raises a cast exception, which the Fill methods pass to OnDbError.
        mvarCrDateTime = lObjRow("CrDateTime")
        mvarUpDateTime = lObjRow("UpDateTime")
        mvarOwnerId = lObjRow("OwnerId")

    End Sub

    ''' <summary>
    ''' Callers pass Integer and Date values, which are implicitly converted to text using the
    ''' current culture.
    ''' </summary>
    Protected Function GetNewXmlElement(ByVal lObjXmlDoc As XmlDocument, ByVal lStrName As String, ByVal lStrValue As String) As XmlElement
        Dim lObjXmlElement As XmlElement
        lObjXmlElement = lObjXmlDoc.CreateElement(lStrName)
        lObjXmlElement.InnerText = lStrValue
        Return lObjXmlElement
    End Function

    Protected Function GetXmlValue(ByVal lObjXmlElement As XmlElement, ByVal lStrItemName As String) As String

        GetXmlValue = ""
        Try
            ' If the child element is missing, Item returns Nothing and reading InnerText throws.
            ' The exception is swallowed, so any missing element yields an empty string.
            GetXmlValue = lObjXmlElement.Item(lStrItemName).InnerText
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Each value arrives as a string and is implicitly converted to the field's type. A missing
    ''' element gives an empty string, which fails to convert and throws to the caller;
    ''' LoadFromXmlFile turns that into a failed CRet. Dates are parsed with the current culture, so
    ''' the file should be read under the culture it was written with.
    ''' </summary>
    Overridable Sub FillObjectFromXml(ByVal lObjXmlElement As XmlElement)

        ' Pobierz wartości standardowe (dla wszystkich klas pochodnych
        ' podrzędnych dla CBaseDbObject)

        mvarId = GetXmlValue(lObjXmlElement, "Id")
        mvarCrDateTime = GetXmlValue(lObjXmlElement, "CrDateTime")
        mvarUpDateTime = GetXmlValue(lObjXmlElement, "UpDateTime")
        mvarOwnerId = GetXmlValue(lObjXmlElement, "OwnerId")

    End Sub

    ' ============================================================================
    ' Zwraca zawartosc obiektu w postaci dokumentu XML 
    ' ============================================================================
    Protected Overridable Sub SetXmlNode(ByVal lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)

        ' Przepisz standardowe wartości właściwości (dla wszystkich klas pochodnych 
        ' podrzędnych w stosunku do CBaseDbObject)

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Id", mvarId))
        ' Dates become text in the current culture's format, matching the parse in
        ' FillObjectFromXml only under the same culture.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "CrDateTime", mvarCrDateTime))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "UpDateTime", mvarUpDateTime))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "OwnerId", mvarOwnerId))

    End Sub

    ' ============================================================================
    ' Zwraca zawartość obiektu w formie XMLNode 
    ' ============================================================================
    Function GetObjectAsXmlNode(ByVal lObjXmlDoc As XmlDocument) As XmlElement

        Dim lObjXmlElement As XmlElement

        ' Creates a root element named after InnerName. SetXmlNode then appends one child per
        ' value, so overrides should call the base to keep the standard children.
        lObjXmlElement = lObjXmlDoc.CreateElement(InnerName())
        SetXmlNode(lObjXmlDoc, lObjXmlElement)

        GetObjectAsXmlNode = lObjXmlElement

    End Function

#End Region


    ''' <summary>
    ''' Selects both the SQL text and the parameter set in PrepareSqlCommand; the numeric values are
    ''' not used anywhere in this class.
    ''' </summary>
    Enum SqlCommandType
        SqlCommandTypeInsert = 1
        SqlCommandTypeSelect = 2
        SqlCommandTypeUpdate = 3
        SqlCommandTypeDelete = 4
    End Enum

    Protected Overridable Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        lTbFields.Add("CrDateTime")
        lTbFields.Add("UpDateTime")
        lTbFields.Add("OwnerId")
    End Sub

    Protected Sub PrepareSqlCommand(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        ' Text and parameters are built by separate overridable steps, and both must agree on the
        ' column names from SetSqlFields.
        SetSqlCommandText(lObjCmd, lCommandType)
        SetSqlParams(lObjCmd, lCommandType)
    End Sub

    Protected Overridable Sub SetSqlCommandText(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        Dim lTbFields As New Collections.Specialized.StringCollection
        Dim lStrFieldName As String = ""
        Dim lStrFields As String = ""
        Dim lStrParams As String = ""
        SetSqlFields(lTbFields)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert
                For Each lStrFieldName In lTbFields
                    ' The first name is added without a leading comma, and each later one with ",
                    ' ".
                    lStrFields = lStrFields & IIf(lStrFields = "", lStrFieldName, ", " & lStrFieldName)
                    lStrParams = lStrParams & IIf(lStrParams = "", "@" & lStrFieldName, ", @" & lStrFieldName)
                Next
                lObjCmd.CommandText = "INSERT INTO " & TableName() & " (" & lStrFields & ") VALUES (" & lStrParams & ")"

            Case SqlCommandType.SqlCommandTypeUpdate
                For Each lStrFieldName In lTbFields
                    lStrFields = lStrFields & IIf(lStrFields = "", lStrFieldName & " = @" + lStrFieldName, ", " & lStrFieldName & " = @" + lStrFieldName)
                Next
                ' The UpDateTime condition makes the update optimistic. If the row was saved by
                ' someone else since it was loaded, its stamp differs, no row matches, and Save
                ' reports the failure.
                lObjCmd.CommandText = "UPDATE " & TableName() & " SET " & lStrFields &
                    " WHERE Id = @Id AND UpDateTime = @LastUpDateTime"

            Case SqlCommandType.SqlCommandTypeSelect
                ' SELECT and DELETE ignore the field list and address the row only by @Id.
                lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE Id = @Id "

            Case SqlCommandType.SqlCommandTypeDelete
                lObjCmd.CommandText = "DELETE FROM " & TableName() & " WHERE Id = @Id "

        End Select

    End Sub


    Protected Overridable Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert
                ' On insert the in-memory creation and modification stamps are set to the same
                ' moment before the command runs, so the object matches the values being written.
                mvarNewUpDateTime = Now
                mvarCrDateTime = mvarNewUpDateTime
                mvarUpDateTime = mvarNewUpDateTime
                lObjCmd.Parameters.Add(New SqlParameter("@CrDateTime", CType(mvarNewUpDateTime, Date)))
                lObjCmd.Parameters.Add(New SqlParameter("@UpDateTime", CType(mvarNewUpDateTime, Date)))
                ' The row's owner comes from the connection's current user. Save copies the same
                ' Id into mvarOwnerId after the insert.
                lObjCmd.Parameters.Add(New SqlParameter("@OwnerId", CType(CurrentUser.Id, Integer)))

            Case SqlCommandType.SqlCommandTypeUpdate
                ' Only the new stamp is computed here. mvarUpDateTime is left at the loaded value
                ' so it can serve as @LastUpDateTime below.
                mvarNewUpDateTime = Now
                lObjCmd.Parameters.Add(New SqlParameter("@CrDateTime", CType(mvarCrDateTime, Date)))
                lObjCmd.Parameters.Add(New SqlParameter("@UpDateTime", CType(mvarNewUpDateTime, Date)))
                ' The owner column in the database is rewritten with the current user on every
                ' update. The in-memory OwnerId is not changed by Save in this case.
                lObjCmd.Parameters.Add(New SqlParameter("@OwnerId", CType(CurrentUser.Id, Integer)))
                lObjCmd.Parameters.Add(New SqlParameter("@Id", CType(Id, Integer)))
                lObjCmd.Parameters.Add(New SqlParameter("@LastUpDateTime", CType(mvarUpDateTime, Date)))

            Case SqlCommandType.SqlCommandTypeSelect
                ' Fill overwrites this parameter's value with the Id it was asked to load.
                lObjCmd.Parameters.Add(New SqlParameter("@Id", CType(Id, Integer)))

            Case SqlCommandType.SqlCommandTypeDelete
                lObjCmd.Parameters.Add(New SqlParameter("@Id", CType(Id, Integer)))

        End Select

    End Sub

    ''' <summary>
    ''' Hook called by Save and Delete just before the command is prepared. A result whose BResult
    ''' is False aborts the operation without touching the database.
    ''' </summary>
    Protected Overridable Function BeforeUpdate(e As SqlCommandType) As CRet
        Return New CRet
    End Function

    ''' <summary>
    ''' Hook called after the command has succeeded. In Save a failed result restores the previous
    ''' UpDateTime; in Delete it suppresses the event and keeps Is set.
    ''' </summary>
    Protected Overridable Function AfterUpdate(e As SqlCommandType) As CRet
        Return New CRet
    End Function

    ''' <summary>
    ''' Acts only while mvarDb.Trans is true, restoring the Id recorded by the last Save inside the
    ''' transaction.
    ''' </summary>
    Overridable Sub RollbackId()
        If mvarDb.Trans Then
            mvarId = mvarRollbackId
        End If
    End Sub


#Region "Db"
    Public Property Db() As CDb
        Get
            ' The own connection wins. The parent's is used only when this object has none.
            ' Internal methods use mvarDb directly, so this fallback applies only to callers of
            ' the property.
            If Not IsNothing(mvarDb) Then
                Return mvarDb
            ElseIf Not IsNothing(mvarParent) AndAlso Not IsNothing(mvarParent.Db) Then
                Return mvarParent.Db
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As CDb)
            mvarDb = Value
        End Set
    End Property

    Overridable Function GetPropertyValue(lStrPropertyName As String, Optional lData As Date? = Nothing) As String
        ' The base implementation resolves nothing, so every placeholder passed through
        ' ReplaceVariables becomes an empty string unless a derived class overrides this.
        Return ""
    End Function

    ''' <summary>
    ''' First collects every name enclosed in &lt;% and %&gt;, then replaces each whole placeholder
    ''' with GetPropertyValue(name, lData). For example "Dear &lt;%Name%&gt;," becomes "Dear " &amp;
    ''' GetPropertyValue("Name") &amp; ",". An opening marker with no closing marker stops the scan,
    ''' and that tail is left as is.
    ''' </summary>
    Function ReplaceVariables(lStrText As String, Optional lData As Date? = Nothing) As String
        Dim lStrProperty As String
        Dim lTbProperties As New List(Of String)

        Dim lIndexOfStart As Integer = 0
        Dim lIndexOfEnd As Integer = 0
        ReplaceVariables = lStrText

        Dim lStrResult As String = lStrText

        lIndexOfStart = 0

        ' Pobierz właściwości do przetworzenia
        While lStrText.IndexOf("<%", lIndexOfStart) > -1
            ' Each search resumes at the previous closing marker, so placeholders are found left
            ' to right without re-reading earlier ones.
            lIndexOfStart = lStrText.IndexOf("<%", lIndexOfStart)
            lIndexOfEnd = lStrText.IndexOf("%>", lIndexOfStart)

            If lIndexOfStart > -1 And lIndexOfEnd > -1 Then
                ' For "<%Name%>" starting at index 5, the closing marker is at index 11, giving
                ' Substring(7, 4) = "Name".
                lTbProperties.Add(lStrText.Substring(lIndexOfStart + 2, lIndexOfEnd - lIndexOfStart - 2))
            Else
                Exit While
            End If

            lIndexOfStart = lIndexOfEnd
        End While

        ' Przetworz właściwości
        For Each lStrProperty In lTbProperties
            If lStrText.Contains(lStrProperty) Then
                ' Replace substitutes every occurrence at once. A name that appears twice is
                ' collected twice, but the second pass finds nothing left to replace.
                lStrResult = lStrResult.Replace("<%" & lStrProperty & "%>", GetPropertyValue(lStrProperty, lData))
            End If
        Next

        Return lStrResult
    End Function
    Enum SecAction
        Add
        Edit
        View
        Delete
    End Enum
    ''' <summary>
    ''' The base class grants every action by returning a default CRet, the same value the base
    ''' hooks return to let Save continue.
    ''' </summary>
    Overridable Function IsAllow(lSecAction As SecAction) As CRet
        IsAllow = New CRet
    End Function
    Enum eValidateType
        Save
        Delete
        Other
    End Enum
    ''' <summary>
    ''' Checked first by Save with Save and by Delete with Delete. A failed result stops them before
    ''' any command is created.
    ''' </summary>
    Overridable Function Validate(ByVal lValidateType As eValidateType) As CRet
        Validate = New CRet
    End Function
    ''' <summary>
    ''' Returns the next number after the current maximum of a column. lStrWhere is appended raw
    ''' after the table name, so it must carry its own WHERE keyword or be empty. Example: a maximum
    ''' of 41 gives 42. An empty set, where ISNULL yields 0, gives 1, and so does a non-positive
    ''' maximum or any error. The open transaction is joined so uncommitted rows are counted.
    ''' </summary>
    Protected Function GetNewMaxId(lStrFieldName As String, lStrWhere As String) As Integer
        Dim lInt32Id As Integer = 0
        Dim lObjCmd As SqlCommand = mvarDb.CreateCommand()
        lObjCmd.CommandText = "SELECT ISNULL(MAX(" & lStrFieldName & "), 0) As MaxId FROM " & TableName() & " " & lStrWhere
        If mvarDb.Trans Then
            lObjCmd.Transaction = mvarDb.DbTran
        End If
        Try
            lInt32Id = lObjCmd.ExecuteScalar()

            If lInt32Id > 0 Then
                lInt32Id = lInt32Id + 1

                ' Jesli poprzedni nie istnieje wpisz 1
            Else
                lInt32Id = 1
            End If

            ' Jezeli nie ma rekordow w tabeli wpisz Id = 1
        Catch ex As Exception
            lInt32Id = 1
        Finally
            lObjCmd = Nothing
        End Try
        Return lInt32Id
    End Function
    ''' <summary>
    ''' Mirror of GetNewMaxId for negative numbers. A minimum of -5 gives -6, while a non-negative
    ''' minimum, an empty set or an error gives -1.
    ''' </summary>
    Protected Function GetNewMinId(lStrFieldName As String, lStrWhere As String) As Integer
        Dim lInt32Id As Integer = -1
        Dim lObjCmd As SqlCommand = mvarDb.CreateCommand()
        lObjCmd.CommandText = "SELECT ISNULL(MIN(" & lStrFieldName & "), 0) As MinId FROM " & TableName() & " " & lStrWhere
        If mvarDb.Trans Then
            lObjCmd.Transaction = mvarDb.DbTran
        End If
        Try
            lInt32Id = lObjCmd.ExecuteScalar()

            If lInt32Id < 0 Then
                lInt32Id = lInt32Id - 1

                ' Jesli poprzedni nie istnieje wpisz -1
            Else
                lInt32Id = -1
            End If

            ' W razie bledu wpisz Id = -1
        Catch ex As Exception
            lInt32Id = -1
        Finally
            lObjCmd = Nothing
        End Try
        Return lInt32Id
    End Function
    ' =========================================================
    ' Wypełnij bieżący obiekt właściwościami obiektu w tabeli o
    ' podanym Id
    ' =========================================================
    Function Fill(ByVal lInt32Id As Integer) As CRet

        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable

        ' The SELECT is prepared with the object's current Id, and the next line replaces that
        ' parameter value with the requested one.
        PrepareSqlCommand(lObjCmd, SqlCommandType.SqlCommandTypeSelect)
        lObjCmd.Parameters.Item("@Id").Value = lInt32Id

        If mvarDb.Trans Then
            lObjCmd.Transaction = mvarDb.DbTran
        End If

        Try
            lDataTable = mvarDb.GetDataTable(lObjCmd)
            ' Only the first row is used. When no row matches, Id is reset to 0 and the other
            ' fields keep their previous values.
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                Fill = New CRet
            Else
                mvarId = 0
                Fill = New CRet(False, 0, "Brak rekordu")
            End If
        Catch ex As Exception
            Fill = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

    End Function
    ''' <summary>
    ''' The column name is pasted into the SQL text, while the value goes in as a parameter. The
    ''' first matching row fills the object.
    ''' </summary>
    Function FillByField(lStrFieldName As String, lObjFieldValue As Object) As CRet
        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable
        Try
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE " & lStrFieldName & " = @FieldValue;"
            lObjCmd.Parameters.AddWithValue("@FieldValue", lObjFieldValue)

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByField = New CRet()
            Else
                mvarId = 0
                FillByField = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByField = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function
    Public Function FillByStringField(lStrFieldName As String, lStrFieldValue As String) As CRet
        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable
        Try
            ' Appending 'X' to both sides makes trailing spaces significant. SQL Server ignores
            ' trailing blanks in an equality test, so 'abc' = 'abc ' is true, but 'abcX' = 'abc X'
            ' is false.
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE " & lStrFieldName & " + 'X' = @FieldValue + 'X' ;"
            lObjCmd.Parameters.AddWithValue("@FieldValue", lStrFieldValue)

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByStringField = New CRet()
            Else
                mvarId = 0
                FillByStringField = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByStringField = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try
    End Function
    Function FillByField(lObjDb As CDb, lStrFieldName As String, lObjFieldValue As Object) As CRet
        ' The given connection replaces this object's own for this call and all later ones.
        mvarDb = lObjDb
        Return FillByField(lStrFieldName, lObjFieldValue)
    End Function
    Function FillByFields(lFieldsNames() As String, lFieldsValues() As Object) As CRet
        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable
        Dim lStrFieldName As String
        Dim lStrWhere As String = ""
        Dim lInt32Index As Integer = 0
        Try
            For Each lStrFieldName In lFieldsNames
                lStrWhere = lStrWhere & IIf(lStrWhere = "", " ", " AND ") & lStrFieldName & " = @" & lStrFieldName
            Next
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE " & lStrWhere & ";"
            For lInt32Index = lFieldsNames.GetLowerBound(0) To lFieldsNames.GetUpperBound(0)
                lObjCmd.Parameters.AddWithValue("@" & lFieldsNames(lInt32Index), lFieldsValues(lInt32Index))
            Next

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByFields = New CRet
            Else
                mvarId = 0
                FillByFields = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByFields = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

    End Function
    Function FillByFields(lObjDb As CDb, lFieldsNames() As String, lFieldsValues() As Object) As CRet
        mvarDb = lObjDb
        Return FillByFields(lFieldsNames, lFieldsValues)
    End Function

    ' =========================================================
    ' Wypełnij bieżący obiekt właściwościami obiektu w tabeli o
    ' Id rodzica równym Id obiektu nadrzędnego
    ' =========================================================
    Function FillByParent(ByVal lStrParentIdFieldName As String) As CRet


        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable

        Try
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE " & lStrParentIdFieldName & " = @IdParent"
            ' Reads the Id of the current Parent. With no parent set, the exception is caught and
            ' reported through OnDbError.
            lObjCmd.Parameters.AddWithValue("@IdParent", CType(Parent.Id, Integer))

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByParent = New CRet
            Else
                mvarId = 0
                FillByParent = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByParent = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

        ' Runs after the Try block as well, so after an error Is reflects whatever Id the object
        ' already had.
        mvarIs = mvarId > 0

    End Function
    Function FillByParent(lObjDb As CDb, ByVal lStrParentIdFieldName As String) As CRet
        mvarDb = lObjDb
        Return FillByParent(lStrParentIdFieldName)
    End Function
    Function FillAny() As CRet
        ' Loads an arbitrary row with a positive Id. There is no ORDER BY, so which row is
        ' returned is up to the server.
        Return FillByAny("Id > 0")
    End Function
    Function FillAny(lObjDb As CDb) As CRet
        mvarDb = lObjDb
        Return FillByAny("Id > 0")
    End Function
    Function FillByAny(ByVal lStrWhere As String) As CRet

        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable

        Try
            ' lStrWhere follows WHERE verbatim, so it must be a complete condition in SQL syntax.
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE " & lStrWhere

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByAny = New CRet
            Else
                mvarId = 0
                FillByAny = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByAny = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

        mvarIs = mvarId > 0

    End Function
    Function FillByAny(lObjDb As CDb, ByVal lStrWhere As String) As CRet
        mvarDb = lObjDb
        Return FillByAny(lStrWhere)
    End Function
    Function FillByUniId(ByVal lUniId As Integer) As CRet

        Dim lObjCmd As New SqlCommand
        Dim lDataTable As DataTable

        Try
            ' The table must have a UniId column for this query to run.
            lObjCmd.CommandText = "SELECT * FROM " & TableName() & " WHERE UniId = @UniId"
            lObjCmd.Parameters.AddWithValue("@UniId", lUniId)

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            lDataTable = mvarDb.GetDataTable(lObjCmd)
            If lDataTable.Rows.Count > 0 Then
                With lDataTable.Rows(0)
                    mvarId = .Item("Id")
                    FillObjectFromDb(lDataTable.Rows(0))
                End With
                FillByUniId = New CRet
            Else
                mvarId = 0
                FillByUniId = New CRet(False, 0)
            End If
        Catch ex As Exception
            FillByUniId = OnDbError(ex, DbAction.DbActionFill)
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

        mvarIs = mvarId > 0

    End Function


    Function FillByUniId(lObjDb As CDb, ByVal lUniId As Integer) As CRet
        mvarDb = lObjDb
        Return FillByUniId(lUniId)
    End Function

    Function BeginTrans() As Boolean
        Return mvarDb.BeginTransaction()
    End Function

    Function CommitTrans() As Boolean
        Return mvarDb.CommitTrans()
    End Function
    Function RollbackTrans() As Boolean
        ' RollbackId only acts while mvarDb.Trans is true, so it runs before the database
        ' rollback.
        RollbackId()
        Return mvarDb.RollbackTrans()
    End Function
    ''' <summary>
    ''' Validates, records the rollback Id, picks UPDATE when Id is positive and INSERT otherwise,
    ''' runs BeforeUpdate, executes, then runs AfterUpdate. Every database exception is returned
    ''' through OnDbError rather than thrown.
    ''' </summary>
    Overridable Function Save() As CRet

        Dim lObjCmd As SqlCommand
        Dim lInt32RowCount As Integer = 0
        Dim lDtUpDateTime As DateTime = mvarUpDateTime ' Potrzebne jako backup wartosci na wypadek bledu bazy
        Dim lEnumCommandType As SqlCommandType

        Save = Validate(eValidateType.Save)
        If Not Save.BResult Then
            Exit Function
        End If

        If mvarDb.Trans Then
            ' Taken before the insert replaces Id, so a rolled-back transaction can restore the
            ' earlier value, usually 0.
            mvarRollbackId = Id
        End If

        lObjCmd = mvarDb.CreateCommand()

        If Id > 0 Then
            lEnumCommandType = SqlCommandType.SqlCommandTypeUpdate ' Update
        Else
            lEnumCommandType = SqlCommandType.SqlCommandTypeInsert ' Insert
        End If

        If mvarDb.Trans Then
            lObjCmd.Transaction = mvarDb.DbTran
        End If

        Save = BeforeUpdate(lEnumCommandType)

        If Save.BResult = False Then
            lObjCmd.Dispose()
            Exit Function
        End If

        ' Ensures only the parameters added by PrepareSqlCommand are present.
        lObjCmd.Parameters.Clear()
        PrepareSqlCommand(lObjCmd, lEnumCommandType)

        Try
            If lEnumCommandType = SqlCommandType.SqlCommandTypeInsert Then
                ' SCOPE_IDENTITY in the same batch returns the identity generated by this INSERT.
                ' The table's Id must therefore be an identity column.
                lObjCmd.CommandText = lObjCmd.CommandText & ";" &
                                      "SELECT SCOPE_IDENTITY();"
                mvarId = lObjCmd.ExecuteScalar

                mvarOwnerId = CurrentUser.Id
                RaiseEvent PVAction(Me, DbAction.DbActionAdd)

            Else
                ' Zero affected rows means the row is gone or its UpDateTime no longer equals the
                ' loaded one. The thrown message then goes through OnDbError as an update error.
                lInt32RowCount = lObjCmd.ExecuteNonQuery()
                If lInt32RowCount > 0 Then
                    ' The new stamp is kept only after the row really changed, so the next UPDATE
                    ' compares against what the database now holds.
                    mvarUpDateTime = mvarNewUpDateTime
                    RaiseEvent PVAction(Me, DbAction.DbActionUpdate)
                Else
                    Throw New Exception("Nie zaktualizowano elementu " & FriendName() & _
                         ". Możliwe, że został usunięty lub edytowany przez innego użytkownika.")
                End If
            End If

            Save = AfterUpdate(lEnumCommandType)
            If Not Save.BResult Then
                ' Restores the stamp that was current when Save began. For an insert this undoes
                ' the stamp set in SetSqlParams, but the new Id stays.
                mvarUpDateTime = lDtUpDateTime
            End If

        Catch ex As Exception
            ' Save only builds insert or update commands, so one of these two branches always
            ' applies.
            If lEnumCommandType = SqlCommandType.SqlCommandTypeInsert Then
                Save = OnDbError(ex, DbAction.DbActionAdd)
            ElseIf lEnumCommandType = SqlCommandType.SqlCommandTypeUpdate Then
                Save = OnDbError(ex, DbAction.DbActionUpdate)
            End If
        Finally
            lObjCmd.Dispose()
            lObjCmd = Nothing
        End Try

    End Function

    ' =========================================================
    ' Usuń bieżący obiekt
    ' =========================================================
    Overridable Function Delete() As CRet

        Dim lObjCmd As SqlCommand
        Dim lInt32RowCount As Integer
        Dim lEnumCommandType As SqlCommandType

        Delete = New CRet

        Delete = Validate(eValidateType.Delete)
        If Not Delete.BResult Then
            Exit Function
        End If

        ' With a zero or negative Id nothing is sent to the database, and the Validate result is
        ' returned.
        If Id > 0 Then

            lObjCmd = mvarDb.CreateCommand()
            lEnumCommandType = SqlCommandType.SqlCommandTypeDelete

            If mvarDb.Trans Then
                lObjCmd.Transaction = mvarDb.DbTran
            End If

            Delete = BeforeUpdate(lEnumCommandType)

            If Not Delete.BResult Then
                lObjCmd.Dispose()
                Exit Function
            End If

            PrepareSqlCommand(lObjCmd, lEnumCommandType)

            Try
                lInt32RowCount = lObjCmd.ExecuteNonQuery
                If lInt32RowCount > 0 Then
                    ' Id is not cleared after a successful delete. Only Is is reset, and only when
                    ' AfterUpdate succeeds.
                    Delete = AfterUpdate(lEnumCommandType)
                    If Delete.BResult Then
                        RaiseEvent PVAction(Me, DbAction.DbActionDelete)
                        mvarIs = False
                    End If
                Else
                    ' No row matched the Id, so nothing was deleted.
                    Delete = New CRet(False, 0, "Brak rekordów do usunięcia!")
                End If
            Catch ex As Exception
                Delete = OnDbError(ex, DbAction.DbActionDelete)
            Finally
                lObjCmd.Dispose()
                lObjCmd = Nothing
            End Try

        End If

    End Function
#End Region


    ' ========================================================================
    ' Zapisuje obiekt w formie dokumentu XML do pliku
    ' ========================================================================
    Friend Function SaveAsXmlFile(ByVal lStrFileName As String) As CRet

        Dim lObjXmlDoc As New XmlDocument
        Dim lObjXmlElement As XmlElement
        SaveAsXmlFile = New CRet

        Try
            lObjXmlElement = GetObjectAsXmlNode(lObjXmlDoc)
            lObjXmlDoc.AppendChild(lObjXmlElement)
            ' An empty name reuses the path remembered by the last LoadFromXmlFile.
            If lStrFileName = "" Then
                lObjXmlDoc.Save(mvarXmlFile)
            Else
                lObjXmlDoc.Save(lStrFileName)
            End If
        Catch ex As Exception
            SaveAsXmlFile = New CRet(False, ex.Message)
        End Try

    End Function

    ' ========================================================================
    ' Wczytuje obiekt z dokumentu XML
    ' ========================================================================
    Friend Function LoadFromXmlFile(ByVal lStrFileName As String) As CRet

        Dim lObjXmlDoc As New XmlDocument
        LoadFromXmlFile = New CRet

        Try

            ' With no resolver, loading fetches no external DTDs or entities that the document
            ' references.
            lObjXmlDoc.XmlResolver = Nothing
            lObjXmlDoc.Load(lStrFileName)

            ' The root must be named after InnerName. If it is not, Nothing is passed on, every
            ' value reads as empty, and the failed conversion is reported as a failed CRet.
            FillObjectFromXml(lObjXmlDoc.Item(InnerName()))

        Catch ex As Exception

            LoadFromXmlFile = New CRet(False, ex.Message)

        End Try

        ' The path is remembered even when loading failed.
        mvarXmlFile = lStrFileName

    End Function

    ' ========================================================================
    ' Zapisuje do bazy postać binarną obiektu (byte())
    ' ========================================================================
    Protected Function SaveBinaryData(ByVal lStrFieldName As String, ByRef lBinaryData As Byte()) As CRet

        ' Writes one binary column of the already-saved row; an object with Id 0 is rejected. A
        ' Nothing array is written as SQL NULL through SqlBinary.Null. The column name is pasted
        ' into the SQL text.
        SaveBinaryData = New CRet

        If Id = 0 Then
            Return New CRet(False, "Obiekt jeszcze nie jest zapisany!")

        Else
            Dim lObjSqlCommand As New CSqlCommand

            lObjSqlCommand.Command = "UPDATE " & TableName() & " SET " & lStrFieldName & " = @" & lStrFieldName & " WHERE Id = @Id"
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", Id))
            If Not IsNothing(lBinaryData) Then
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & lStrFieldName, lBinaryData))
            Else
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & lStrFieldName, SqlTypes.SqlBinary.Null))
            End If
            SaveBinaryData = mvarDb.ExecuteNonQuerySqlCommand(lObjSqlCommand)

        End If
    End Function

    ' ========================================================================
    ' Odczytuje z bazy postać binarną obiektu (byte()) i przepisuje ją do lBinaryData
    ' ========================================================================
    Protected Function LoadBinaryData(ByVal lStrFieldName As String, ByRef lBinaryData As Byte()) As CRet

        ' The selected column value is handed back through lBinaryData, which mvarDb.ExecuteScalar
        ' receives ByRef.
        LoadBinaryData = New CRet

        If Id = 0 Then
            Return New CRet(False, "Obiekt jeszcze nie jest zapisany!")
        Else
            Dim lObjSqlCommand As New CSqlCommand
            lObjSqlCommand.Command = "SELECT " & lStrFieldName & " FROM " & TableName() & " WHERE Id = @Id"
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", Id))
            LoadBinaryData = mvarDb.ExecuteScalar(lObjSqlCommand, lBinaryData)
        End If

    End Function

    ' ======================================================================
    ' Właściwości dostępne publicznie
    ' ======================================================================
#Region "Properties"

    ''' <summary>
    ''' Writable from outside. Setting a positive value makes the next Save issue an UPDATE instead
    ''' of an INSERT.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return mvarId
        End Get
        Set(ByVal Value As Integer)
            mvarId = Value
        End Set
    End Property


    Property CrDateTime() As DateTime
        Get
            Return mvarCrDateTime
        End Get
        Set(ByVal Value As DateTime)
            mvarCrDateTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Acts as the concurrency stamp. It must equal the database value for an UPDATE from Save to
    ''' match its row.
    ''' </summary>
    Property UpDateTime() As DateTime
        Get
            Return mvarUpDateTime
        End Get
        Set(ByVal Value As DateTime)
            mvarUpDateTime = Value
        End Set
    End Property

    Property OwnerId() As Integer
        Get
            Return mvarOwnerId
        End Get
        Set(ByVal Value As Integer)
            mvarOwnerId = Value
        End Set
    End Property

    ReadOnly Property CurrentUser() As CUser
        Get
            ' Read through mvarDb, so it requires the object's own connection to be set.
            Return mvarDb.CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' True after FillByParent, FillByAny or FillByUniId found a row, and false again after a
    ''' successful Delete.
    ''' </summary>
    Property [Is]() As Boolean
        Get
            Return mvarIs
        End Get
        Set(ByVal Value As Boolean)
            mvarIs = Value
        End Set
    End Property


    ReadOnly Property DbTran() As SqlTransaction
        Get
            ' Assigned to commands by the methods above whenever mvarDb.Trans is true.
            Return mvarDb.DbTran
        End Get
    End Property

#End Region


End Class
