' Holds one user's permissions for one security role and stores them as a row of
' tbUsersSecurityRoles, with the owning user kept in Parent. The base class drives persistence:
' SetSqlFields names the columns, SetSqlParams binds their values on insert and update, and
' FillObjectFromDb reads a row back. FillObjectFromXml and SetXmlNode carry the same seven fields
' through XML. When the linked role's RoleValue is Admin, every permission getter returns Yes
' whatever is stored. Saves and XML export still write the raw stored flags.
Imports System.Xml
Imports torlerel.CSecurityRoles

Public Class CUserSecurityRole
    Inherits torlerel.CBaseDbObject

    ''' <summary>
    ''' Backing flags hold the stored values and start as No. The public getters may report Yes over
    ''' them for an Admin role, so read these fields directly when the raw value is needed.
    ''' </summary>
    Private mvarAllowView As CApp.YesNo = CApp.YesNo.No
    Private mvarAllowAdd As CApp.YesNo = CApp.YesNo.No
    Private mvarAllowUpdate As CApp.YesNo = CApp.YesNo.No
    Private mvarAllowDelete As CApp.YesNo = CApp.YesNo.No
    Private mvarAllUsers As CApp.YesNo = CApp.YesNo.No

    Public Enum eRoleApply
        Any = 0
        AllUsers = 1
        OnlyThisUser = 2
    End Enum

    Public Enum eRoleType
        Any = 0
        AllowAll = 1
        AllowView = 2
        AllowAdd = 3
        AllowUpdate = 4
        AllowDelete = 5
    End Enum

    ''' <summary>
    ''' Starts as an empty CSecurityRole so the permission getters, which all read
    ''' SecurityRole.RoleValue, have an object to read before any fill has run.
    ''' </summary>
    Private mvarSecurityRole As CSecurityRole = New CSecurityRole

    Friend Sub New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyBase.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Only a positive id triggers Fill, so 0 or a negative id leaves every flag at No and the role
    ''' empty.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        MyBase.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        MyBase.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbUsersSecurityRoles"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CUserSecurityRole"
    End Function

    ''' <summary>
    ''' If the object was built with a parent, that parent is kept. Otherwise the owning user is
    ''' loaded from the UserId column through a new CUser on the same Db. The role is always
    ''' reloaded from SecurityRoleId and replaces the default empty one. The flag columns are
    ''' converted implicitly to CApp.YesNo.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Parent) Then
            Parent = New CUser(Db)
            Parent.Fill(lObjRow("UserId"))
        End If
        mvarAllowView = lObjRow("AllowView")
        mvarAllowAdd = lObjRow("AllowAdd")
        mvarAllowUpdate = lObjRow("AllowUpdate")
        mvarAllowDelete = lObjRow("AllowDelete")
        mvarAllUsers = lObjRow("AllUsers")
        mvarSecurityRole = New CSecurityRole(Db)
        mvarSecurityRole.Fill(lObjRow("SecurityRoleId"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserId", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AllowView", mvarAllowView))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AllowAdd", mvarAllowAdd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AllowUpdate", mvarAllowUpdate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AllowDelete", mvarAllowDelete))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AllUsers", mvarAllUsers))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SecurityRoleId", SecurityRole.Id))
        End Select
    End Sub

    ''' <summary>
    ''' Each column added here has a parameter of the same name, prefixed with @, in SetSqlParams.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UserId")
        lTbFields.Add("AllowView")
        lTbFields.Add("AllowAdd")
        lTbFields.Add("AllowUpdate")
        lTbFields.Add("AllowDelete")
        lTbFields.Add("AllUsers")
        lTbFields.Add("SecurityRoleId")
    End Sub

    ''' <summary>
    ''' Unlike the database path, no Db is passed here. The user and role are created through their
    ''' Int32-id constructors from the element text, which relies on an implicit string-to-Int32
    ''' conversion. The user is created only when no parent exists yet.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        If IsNothing(Parent) Then Parent = New CUser(lObjXmlElement("UserId").InnerText)
        mvarAllowView = lObjXmlElement("AllowView").InnerText
        mvarAllowAdd = lObjXmlElement("AllowAdd").InnerText
        mvarAllowUpdate = lObjXmlElement("AllowUpdate").InnerText
        mvarAllowDelete = lObjXmlElement("AllowDelete").InnerText
        mvarAllUsers = lObjXmlElement("AllUsers").InnerText
        mvarSecurityRole = New CSecurityRole(lObjXmlElement("SecurityRoleId").InnerText)
    End Sub

    ''' <summary>
    ''' Writes the backing fields rather than the properties. An Admin role's element therefore
    ''' shows the stored flags, not the Yes the getters would report.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "UserId", Parent.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "AllowView", mvarAllowView))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "AllowAdd", mvarAllowAdd))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "AllowUpdate", mvarAllowUpdate))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "AllowDelete", mvarAllowDelete))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "AllUsers", mvarAllUsers))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "SecurityRoleId", mvarSecurityRole.Id))
    End Sub

    Public Overrides Function ToText() As String
        Return SecurityRole.Nazwa
    End Function

    Public Property SecurityRole() As CSecurityRole
        Get
            Return mvarSecurityRole
        End Get
        Set(ByVal Value As CSecurityRole)
            mvarSecurityRole = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports Yes for an Admin role. Otherwise it is Yes only when all four getters are Yes: for
    ''' example view, add and update Yes with delete No gives No. And evaluates all four operands.
    ''' </summary>
    Public ReadOnly Property AllowAll() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                If AllowView = CApp.YesNo.Yes And AllowAdd = CApp.YesNo.Yes And AllowUpdate = CApp.YesNo.Yes And AllowDelete = CApp.YesNo.Yes Then
                    Return CApp.YesNo.Yes
                Else
                    Return CApp.YesNo.No
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' The same Admin override is repeated in each permission getter.
    ''' </summary>
    Public Property AllowView() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                Return mvarAllowView
            End If
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAllowView = Value
        End Set
    End Property

    Public Property AllowAdd() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                Return mvarAllowAdd
            End If
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAllowAdd = Value
        End Set
    End Property

    Public Property AllowUpdate() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                Return mvarAllowUpdate
            End If
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAllowUpdate = Value
            ' Granting update also grants view, so an editable record is always viewable. Setting
            ' No leaves view as it was: update Yes then No keeps view at Yes.
            If Value = CApp.YesNo.Yes Then AllowView = Value
        End Set
    End Property

    Public Property AllowDelete() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                Return mvarAllowDelete
            End If
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAllowDelete = Value
            ' As with update, granting delete turns view on, and revoking delete does not turn it
            ' off.
            If Value = CApp.YesNo.Yes Then AllowView = Value
        End Set
    End Property

    ''' <summary>
    ''' AllUsers is also forced to Yes for an Admin role, like the permission flags.
    ''' </summary>
    Public Property AllUsers() As CApp.YesNo
        Get
            If SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then
                Return CApp.YesNo.Yes
            Else
                Return mvarAllUsers
            End If
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAllUsers = Value
        End Set
    End Property
End Class
