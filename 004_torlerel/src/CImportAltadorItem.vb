''' <summary>
''' One row of tbImportAltadorItems, matching an old string id or name to a new id or name within the
''' group given by ItemName.
''' </summary>
Friend Class CImportAltadorItem
	Inherits CBaseDbObject

#Region "Enums"
	''' <summary>
	''' eFieldItemName tells the three-argument name constructor which name column to match together
	''' with ItemName; its values are 0 and 1.
	''' </summary>
	Public Enum eFieldItemName
		OldItemName = 0
		NewItemName = 1
	End Enum
#End Region

#Region "Constructors"
	''' <summary>
	''' Every other constructor chains here first, so a lookup that is skipped leaves the defaults:
	''' empty strings and NewId 0.
	''' </summary>
	Friend Sub New()
	End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
		MyClass.New()
		' An id of zero or below skips Fill, so the object keeps its defaults instead of querying
		' for a row that cannot exist.
		If lInt32Id <= 0 Then
			Exit Sub
		End If
		Fill(lInt32Id)
	End Sub

    ''' <summary>
    ''' Matches on OldStrId plus ItemName when lOldStrId is non-empty, and lNewId is then ignored.
    ''' Otherwise it matches on NewId plus ItemName. For example, ("", 5, "X") looks for NewId = 5
    ''' and ItemName = "X". When the string is empty and the id is zero or below, no lookup runs.
    ''' </summary>
    Friend Sub New(ByVal lOldStrId As String, ByVal lNewId As Integer, ByVal lStrItemName As String)
		MyClass.New()

		Dim tbFields(1) As String
		Dim tbValues(1) As Object
		' Len returns 0 for Nothing, so a Nothing string takes the same branch as an empty one.
		If Len(lOldStrId) > 0 Then
			tbFields(0) = "OldStrId"
			tbFields(1) = "ItemName"
			tbValues(0) = lOldStrId
			tbValues(1) = lStrItemName
			MyBase.FillByFields(tbFields, tbValues)
		ElseIf lNewId > 0 Then
			tbFields(0) = "NewId"
			tbFields(1) = "ItemName"
			tbValues(0) = lNewId
			tbValues(1) = lStrItemName
			MyBase.FillByFields(tbFields, tbValues)
		End If
	End Sub

    ''' <summary>
    ''' Filters on the ItemName column only.
    ''' </summary>
    Friend Sub New(ByVal lStrItemName As String)
		MyClass.New()
		Dim tbFields(0) As String
		Dim tbValues(0) As Object
		tbFields(0) = "ItemName"
		tbValues(0) = lStrItemName
		MyBase.FillByFields(tbFields, tbValues)
	End Sub

	Friend Sub New(ByVal lStrItemName As String, ByVal lStrOldNewItemName As String, ByVal lFieldItemName As eFieldItemName)
		MyClass.New()
		Dim tbFields(1) As String
		Dim tbValues(1) As Object
		' Both branches put ItemName at index 0 and the chosen name column at index 1. A value
		' outside the enum performs no lookup.
		Select Case lFieldItemName
			Case eFieldItemName.OldItemName
				tbFields(0) = "ItemName"
				tbValues(0) = lStrItemName
				tbFields(1) = "OldItemName"
				tbValues(1) = lStrOldNewItemName
				MyBase.FillByFields(tbFields, tbValues)
			Case eFieldItemName.NewItemName
				tbFields(0) = "ItemName"
				tbValues(0) = lStrItemName
				tbFields(1) = "NewItemName"
				tbValues(1) = lStrOldNewItemName
				MyBase.FillByFields(tbFields, tbValues)
		End Select
	End Sub
#End Region

#Region "Db Procs"
	''' <summary>
	''' The column names added here must match the names read in FillObjectFromDb and the parameter
	''' names in SetSqlParams, or the five mapped columns drift apart.
	''' </summary>
	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("OldStrId")
		lTbFields.Add("NewId")
		lTbFields.Add("ItemName")
		lTbFields.Add("OldItemName")
		lTbFields.Add("NewItemName")
	End Sub

	''' <summary>
	''' Each column is assigned directly into a String or Integer field, so the row is expected to
	''' hold non-null values; a DBNull cannot convert to these types.
	''' </summary>
	Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		mvarOldStrId = lObjRow("OldStrId")
		mvarNewId = lObjRow("NewId")
		mvarItemName = lObjRow("ItemName")
		mvarOldItemName = lObjRow("OldItemName")
		mvarNewItemName = lObjRow("NewItemName")
	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			' Only insert and update commands get the five column parameters; any other command
			' type carries only what the base class adds.
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OldStrId", mvarOldStrId))
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewId", mvarNewId))
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ItemName", mvarItemName))
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OldItemName", mvarOldItemName))
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewItemName", mvarNewItemName))
		End Select
	End Sub

	Protected Overrides Function TableName() As String
		TableName = mcstrTableName
	End Function

	''' <summary>
	''' TableName returns this name to CBaseDbObject.
	''' </summary>
	Private Const mcstrTableName As String = "tbImportAltadorItems"
#End Region

#Region "Zmienne lokalne - wlasciwosci"
	Private mvarOldStrId As String = ""
    Friend Property OldStrId() As String
		Get
            OldStrId = mvarOldStrId
		End Get
        Set(value As String)
            mvarOldStrId = value
        End Set
    End Property

	Private mvarNewId As Integer = 0
    Friend Property NewId() As Integer
		Get
			NewId = mvarNewId
		End Get
        Set(value As Integer)
            mvarNewId = value
        End Set
    End Property

	Private mvarItemName As String = ""
    Friend Property ItemName() As String
		Get
			ItemName = mvarItemName
		End Get
        Set(value As String)
            mvarItemName = value
        End Set
    End Property

	Private mvarOldItemName As String = ""
    Friend Property OldItemName() As String
		Get
			OldItemName = mvarOldItemName
		End Get
        Set(value As String)
            mvarOldItemName = value
        End Set
    End Property

    Private mvarNewItemName As String = ""
    Friend Property NewItemName() As String
		Get
			NewItemName = mvarNewItemName
		End Get
        Set(value As String)
            mvarNewItemName = value
        End Set
    End Property
#End Region

End Class
