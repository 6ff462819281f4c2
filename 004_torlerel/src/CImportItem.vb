' Represents one row of tbImportItems, holding an item name alongside an old id, a new id, an old
' item name and a new item name. Each constructor first resets every field to zero or empty, then,
' depending on its arguments, passes lookup column names and matching values to Fill or
' FillByFields on the base class. The overrides feed the base class the same five columns three
' ways: as a column list, as values read from a DataRow, and as command parameters. These three
' lists must stay in step when a column is added or renamed.
Option Strict On
Option Explicit On

Partial Class CImportItem
    Inherits CBaseDbObject

    Private mvarOldId As Integer
    Private mvarNewId As Integer
    Private mvarItemName As String
    Private mvarOldItemName As String
    Private mvarNewItemName As String

    ''' <summary>
    ''' Tells the three-argument string constructor which column its second string is matched
    ''' against.
    ''' </summary>
    Enum eFieldItemName
        OldItemName = 0
        NewItemName = 1
    End Enum

    ''' <summary>
    ''' Starts every field at 0 or an empty string, so an object whose lookup is skipped still holds
    ''' defaults rather than Nothing.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarOldId = 0
        mvarNewId = 0
        mvarItemName = ""
        mvarOldItemName = ""
        mvarNewItemName = ""
    End Sub

    ''' <summary>
    ''' An id of zero or below skips Fill, leaving the defaults in place.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' OldId wins over NewId. With lOldId = 5 and lNewId = 9, the lookup uses OldId = 5 and
    ''' ItemName only. If both ids are zero or below, no lookup runs.
    ''' </summary>
    Friend Sub New(ByVal lOldId As Integer, ByVal lNewId As Integer, ByVal lStrItemName As String)
        Me.New()
        Dim lTbFieldNames(1) As String
        Dim lTbParamValues(1) As Object

        If lOldId > 0 Then
            lTbFieldNames(0) = "OldId"
            lTbFieldNames(1) = "ItemName"
            lTbParamValues(0) = lOldId
            lTbParamValues(1) = lStrItemName
            Me.FillByFields(lTbFieldNames, lTbParamValues)
        ElseIf lNewId > 0 Then
            lTbFieldNames(0) = "NewId"
            lTbFieldNames(1) = "ItemName"
            lTbParamValues(0) = lNewId
            lTbParamValues(1) = lStrItemName
            Me.FillByFields(lTbFieldNames, lTbParamValues)
        End If
    End Sub

    ''' <summary>
    ''' Looks up by ItemName alone.
    ''' </summary>
    Friend Sub New(ByVal lStrItemName As String)
        Me.New()
        Dim lTbFieldNames(0) As String
        Dim lTbParamValues(0) As Object

        lTbFieldNames(0) = "ItemName"
        lTbParamValues(0) = lStrItemName
        Me.FillByFields(lTbFieldNames, lTbParamValues)
    End Sub

    ''' <summary>
    ''' A value outside the two enum members matches no Case, so no lookup runs and the defaults
    ''' remain.
    ''' </summary>
    Friend Sub New(ByVal lStrItemName As String, ByVal lStrOldNewItemName As String, ByVal lFieldItemName As eFieldItemName)
        Me.New()
        Dim lTbFieldNames(1) As String
        Dim lTbParamValues(1) As Object

        Select Case lFieldItemName
            Case eFieldItemName.OldItemName
                lTbFieldNames(0) = "ItemName"
                lTbParamValues(0) = lStrItemName
                lTbFieldNames(1) = "OldItemName"
                lTbParamValues(1) = lStrOldNewItemName
                Me.FillByFields(lTbFieldNames, lTbParamValues)
            Case eFieldItemName.NewItemName
                lTbFieldNames(0) = "ItemName"
                lTbParamValues(0) = lStrItemName
                lTbFieldNames(1) = "NewItemName"
                lTbParamValues(1) = lStrOldNewItemName
                Me.FillByFields(lTbFieldNames, lTbParamValues)
        End Select
    End Sub

    ''' <summary>
    ''' Appends this table's five columns after the base columns. The names must match the column
    ''' reads in FillObjectFromDb and the parameter names in SetSqlParams.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("OldId")
        lTbFields.Add("NewId")
        lTbFields.Add("ItemName")
        lTbFields.Add("OldItemName")
        lTbFields.Add("NewItemName")
    End Sub

    ''' <summary>
    ''' CInt and CStr throw on DBNull, so a NULL in any of these five columns makes loading the row
    ''' fail.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarOldId = CInt(lObjRow("OldId"))
        mvarNewId = CInt(lObjRow("NewId"))
        mvarItemName = CStr(lObjRow("ItemName"))
        mvarOldItemName = CStr(lObjRow("OldItemName"))
        mvarNewItemName = CStr(lObjRow("NewItemName"))
    End Sub

    ''' <summary>
    ''' The five parameters are added only for insert and update; other command types get just what
    ''' the base adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' CObj makes the SqlParameter(name, value) overload get chosen rather than the one
                ' taking an SqlDbType.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OldId", CObj(mvarOldId)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NewId", CObj(mvarNewId)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ItemName", CObj(mvarItemName)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OldItemName", CObj(mvarOldItemName)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NewItemName", CObj(mvarNewItemName)))
        End Select
    End Sub

    ''' <summary>
    ''' Table this object is stored in.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbImportItems"
    End Function

#Region " Properties "
    ''' <summary>
    ''' The setters change only the in-memory field; the value reaches the database through the
    ''' parameters added in SetSqlParams.
    ''' </summary>
    Friend Property OldId() As Integer
        Get
            Return mvarOldId
        End Get
        Set(ByVal Value As Integer)
            mvarOldId = Value
        End Set
    End Property

    Friend Property NewId() As Integer
        Get
            Return mvarNewId
        End Get
        Set(ByVal Value As Integer)
            mvarNewId = Value
        End Set
    End Property

    Friend Property ItemName() As String
        Get
            Return mvarItemName
        End Get
        Set(ByVal Value As String)
            mvarItemName = Value
        End Set
    End Property

    Friend Property OldItemName() As String
        Get
            Return mvarOldItemName
        End Get
        Set(ByVal Value As String)
            mvarOldItemName = Value
        End Set
    End Property

    Friend Property NewItemName() As String
        Get
            Return mvarNewItemName
        End Get
        Set(ByVal Value As String)
            mvarNewItemName = Value
        End Set
    End Property
#End Region

End Class
