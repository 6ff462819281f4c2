''' <summary>
''' Supplies CBaseMainDbCollection with table tbUsers, an ORDER BY Nazwa clause and CUser factories
''' built from a database id or an XML element, plus two lookups over the loaded users.
''' </summary>
Public Class CUsers
    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbUsers"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CUser(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CUser
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Nazwa"
    End Function

    ''' <summary>
    ''' Exact Nazwa match; returns the first hit or Nothing.
    ''' </summary>
    Friend Function ItemByNazwa(lStrNazwa As String) As CUser

        For Each lObjItem As CUser In Me
            If lObjItem.Nazwa = lStrNazwa Then Return lObjItem
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns an empty string, not Nothing, when no loaded user has the id, so callers can display
    ''' the result directly.
    ''' </summary>
    Friend Function UserNameById(lIntId As Integer) As String

        For Each lObjUser As CUser In Me
            If lObjUser.Id = lIntId Then Return lObjUser.Nazwa
        Next

        Return ""

    End Function


End Class
