''' <summary>
''' Security roles of one user, from tbUsersSecurityRoles, where UserId holds the owner's key. The
''' constructor accepts any CBaseDbObject as owner.
''' </summary>
Public Class CUserSecurityRoles
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "UserId"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbUsersSecurityRoles"
    End Function
    Protected Overrides Function InnerName() As String
        Return "UserSecurityRoles"
    End Function
    ''' <summary>
    ''' Makes a new CUserSecurityRole under the given parent, then calls Fill with the id on the
    ''' function's own return variable, so the caller gets the role already loaded from that id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CUserSecurityRole(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    ''' <summary>
    ''' Gives the same kind of result as the id overload, but the new role takes its values from the
    ''' XML element through FillObjectFromXml instead of from an id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjUserSecurityRole As CUserSecurityRole = New CUserSecurityRole(lObjParent)
        lObjUserSecurityRole.FillObjectFromXml(lObjXmlElement)
        Return lObjUserSecurityRole
    End Function
End Class
