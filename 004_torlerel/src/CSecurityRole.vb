Public Class CSecurityRole
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Stays None until a constructor, the setter or a load assigns it.
    ''' </summary>
    Private mvarRoleValue As CSecurityRoles.eRoleValue = CSecurityRoles.eRoleValue.None

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjDb As CDb, ByVal lRoleValue As CSecurityRoles.eRoleValue)
        Me.New(lObjDb)
        mvarRoleValue = lRoleValue
        ' Locates the stored row by its RoleValue column rather than by id.
        FillByField("RoleValue", lRoleValue)
    End Sub

    ''' <summary>
    ''' Builds a role purely in memory, with no database attached and nothing loaded.
    ''' </summary>
    Friend Sub New(ByVal lRoleValue As CSecurityRoles.eRoleValue, ByVal lStrNazwa As String, ByVal lStrOpis As String)
        MyClass.New()
        mvarRoleValue = lRoleValue
        Nazwa = lStrNazwa
        Opis = lStrOpis
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()
        ' Only positive ids trigger a load, so zero or a negative id yields an empty new object.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbSecurityRoles"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CSecurityRole"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' The column name must match the @RoleValue parameter and the "RoleValue" column read in
        ' FillObjectFromDb.
        lTbFields.Add("RoleValue")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' The parameter is bound only for inserts and updates, so other command types get
                ' no @RoleValue.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RoleValue", mvarRoleValue))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The column value is converted implicitly to the enum, so a DBNull in this column would
        ' fail the conversion.
        mvarRoleValue = lObjRow("RoleValue")
    End Sub

    Public Overrides Sub FillObjectFromXml(lObjXmlElement As Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        ' Requires a RoleValue child element whose text converts to the enum. If the element is
        ' missing, Item returns Nothing and reading InnerText throws.
        mvarRoleValue = lObjXmlElement.Item("RoleValue").InnerText
    End Sub

    Protected Overrides Sub SetXmlNode(lObjXmlDoc As Xml.XmlDocument, ByRef lObjXmlElement As Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        ' Writes the element that FillObjectFromXml reads back, keeping the XML round trip
        ' symmetric.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RoleValue", mvarRoleValue))
    End Sub

    Public Property RoleValue As CSecurityRoles.eRoleValue
        Get
            RoleValue = mvarRoleValue
        End Get
        Set(ByVal Value As CSecurityRoles.eRoleValue)
            mvarRoleValue = Value
        End Set
    End Property
End Class
