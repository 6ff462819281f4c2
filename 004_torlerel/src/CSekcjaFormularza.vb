' A form section stored in tbSekcjeFormularzy, together with its collection class
' CSekcjeFormularza, which loads sections by IdZakladki ordered by Sort, then Symbol. A section
' holds a Symbol and a lazily loaded CPolaFormularza of fields bound to it, and its parent's Id is
' written as IdZakladki. Saves cascade to the fields: a delete first clears and saves them, and an
' insert or update saves pending field changes afterwards.
#Region " CSekcjaFormularza "

Public Class CSekcjaFormularza
	Inherits CBaseDbItemSort

#Region " Properties "

	Private mvarSymbol As String = ""

	''' <summary>
	''' Created up front so the Pola getter can test Filled before any load; FillObjectFromDb
	''' replaces it after each row load.
	''' </summary>
	Private mvarPola As CPolaFormularza = New CPolaFormularza(Me)
#End Region

	Friend Sub New()
		MyBase.New
	End Sub

	Friend Sub New(lObjDb As CDb)
		Me.New
		mvarDb = lObjDb
		mvarPola = New CPolaFormularza(Me)
	End Sub

	Friend Sub New(lObjParent As CBaseDbObject)
		Me.New
		Me.Parent = lObjParent
	End Sub

	Friend Sub New(lInt32Id As Int32)
		Me.New
		' An id of zero or below leaves an empty section that has not been loaded.
		If lInt32Id > 0 Then Call Fill(lInt32Id)
	End Sub

	Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
		Me.New
		Me.Parent = lObjParent
		If lInt32Id > 0 Then Call Fill(lInt32Id)
	End Sub

	Protected Overrides Function TableName() As String
		Return "tbSekcjeFormularzy"
	End Function

	Public Overrides Function FriendName() As String
		Return "Sekcja formularza"
	End Function

	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)

		' These column names pair with the @IdZakladki and @Symbol parameters added in
		' SetSqlParams.
		lTbFields.Add("IdZakladki")
		lTbFields.Add("Symbol")

	End Sub

	Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
		Call MyBase.FillObjectFromDb(lObjRow)

		' Only sections built without a parent, such as through New(Id), look up their
		' CZakladkaFormularza from the row's IdZakladki.
		If IsNothing(Me.Parent) Then
			Me.Parent = New CZakladkaFormularza(Db)
			Me.Parent.Fill(CInt(lObjRow("IdZakladki")))
		End If
		mvarSymbol = CStr(lObjRow("Symbol"))

		' The fresh collection is not filled; the Pola getter loads it on first read, so fields
		' from an earlier load are dropped.
		mvarPola = New CPolaFormularza(Me)

	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand _
											, lCommandType As CBaseDbObject.SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)
		Select Case lCommandType
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert _
					, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				' Insert and update read Parent.Id, so a parent must be set before saving; a
				' delete adds no section parameters here.
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdZakladki", Parent.Id))
				lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Symbol", mvarSymbol))
		End Select
	End Sub

	Public Overrides Sub FillObjectFromXml(lObjXmlElement As System.Xml.XmlElement)
		MyBase.FillObjectFromXml(lObjXmlElement)
		' Assumes a Symbol child element exists; if it is absent, the indexer returns Nothing and
		' reading InnerText throws.
		mvarSymbol = lObjXmlElement("Symbol").InnerText
	End Sub

	Protected Overrides Sub SetXmlNode(lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
		MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
		lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Symbol", mvarSymbol))
	End Sub

	Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
		Dim lRet As CRet = New CRet

		Select Case e
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
				' Clearing and saving removes the fields from the database before the section row
				' itself is deleted.
				If lRet.BResult Then
					' usuniecie pol
					Me.Pola.Clear()
					lRet = Me.Pola.Save()
				End If
		End Select
		Return lRet
	End Function

	Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
		Dim lRet As CRet = New CRet

		Select Case e
			Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert _
					, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
				' zapis pol
				If lRet.BResult Then
					' DeletedItems is checked as well, so removals are still written when every
					' field was removed and Count is 0.
					If Me.Pola.Count > 0 _
							Or Me.Pola.DeletedItems.Count > 0 Then
						' wypelnic parenta bo inaczej self.Save
						Me.Pola.Parent = Me
						lRet = Me.Pola.Save()
					End If
				End If
		End Select

		Return lRet
	End Function

#Region " Properties "
	Friend Property Pola() As CPolaFormularza
		Get
			' Lazy load: the first read of Pola queries the fields, and later reads reuse the
			' loaded collection.
			If Not mvarPola.Filled Then
				Call mvarPola.FillCollection(False)
			End If
			Return mvarPola
		End Get
		Set(value As CPolaFormularza)
			mvarPola = value
			' Rebinds the assigned collection to this section so that its saves and loads use this
			' section as parent.
			mvarPola.Parent = Me
		End Set
	End Property

	Friend Property Symbol() As String
		Get
			Symbol = mvarSymbol
		End Get
		Set(value As String)
			mvarSymbol = value
		End Set
	End Property


#End Region

End Class

#End Region

#Region " CSekcjeFormularza "

Public Class CSekcjeFormularza
	Inherits CBaseDbCollection

	Friend Sub New(lObjParent As CBaseDbObject)
		MyBase.New(lObjParent)
	End Sub

	Protected Overrides ReadOnly Property ParentFieldName As String
		Get
			' Sections are loaded by matching this column against the parent's Id.
			Return "IdZakladki"
		End Get
	End Property

	Protected Overrides Function TableName() As String
		Return "tbSekcjeFormularzy"
	End Function

	Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CSekcjaFormularza
		lObjItem = New CSekcjaFormularza(lObjParent)

		' The parent is already set, so FillObjectFromDb skips creating a CZakladkaFormularza.
		lObjItem.Fill(lIntId)
		Return lObjItem
	End Function

	Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement _
													, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CSekcjaFormularza
		lObjItem = New CSekcjaFormularza(lObjParent)

		lObjItem.FillObjectFromXml(lObjXmlElement)
		Return lObjItem
	End Function

	Protected Overrides Function OrderBy() As String
		' Symbol breaks ties between sections with the same Sort value.
		Return "ORDER BY Sort, Symbol"
	End Function

End Class

#End Region
