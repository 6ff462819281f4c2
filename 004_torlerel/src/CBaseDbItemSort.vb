''' <summary>
''' Adds an integer sort order to a database item and carries it through the SQL field list, the
''' insert and update parameters, row loading, and XML reading and writing. Each override calls the
''' base class first and then appends Sort, so Sort comes after the base fields.
''' </summary>
Public MustInherit Class CBaseDbItemSort
	Inherits CBaseDbObjectItem
	
	''' <summary>
	''' Stays 0 until set, filled from a row or read from XML.
	''' </summary>
	Private mvarSort As Int32 = 0
	
	Friend Sub New()
		MyBase.New()
	End Sub
	
	Public Sub New(ByVal lObjDb As CDb)
		MyBase.New(lObjDb)
	End Sub
	
	Friend Sub New(ByVal lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
	End Sub
	
	Friend Sub New(ByVal lInt32Id As Int32)
		Me.New()
		' An id of zero or less skips loading, leaving a blank item with Sort 0.
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub
	
	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("Sort")
	End Sub
	
	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			' Other command types get no @Sort parameter.
			Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sort", CObj(mvarSort)))
		End Select
	End Sub
	
	Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
		'Zlecamy to klasie bazowej
		MyBase.FillObjectFromDb(lObjRow)
		
		' The Sort column must not be null, because CInt cannot convert DBNull.
		mvarSort = CInt(lObjRow.Item("Sort"))
	End Sub
	
	Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
		MyBase.FillObjectFromXml(lObjXmlElement)
		mvarSort = CInt(GetXmlValue(lObjXmlElement, "Sort"))
	End Sub
	
	Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
		
		MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
		
		lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Sort", CStr(mvarSort)))
		
	End Sub
	
	Public Property Sort() As Int32
		Get
			Sort = mvarSort
		End Get
		Set(ByVal Value As Int32)
			mvarSort = Value
		End Set
	End Property
End Class
