Imports System.Xml

''' <summary>
''' The extra e-mail addresses of one dictionary entry, linked through IdPozycjiSlownika.
''' </summary>
Public Class CAdresyEmailPozycjiSlownika
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CPozycjaSlownika)
        MyBase.New(lObjParent)
    End Sub

    ''' <summary>
    ''' The base collection uses this column to tie each row to the owning dictionary entry.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdPozycjiSlownika"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbAdresyEmailPozycjiSlownika"
    End Function

    ''' <summary>
    ''' Builds one address from its database Id: it is created under the given parent and then
    ''' filled from that row.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjAdresEmail As CBaseDbObject = New CAdresEmailPozycjiSlownika(lObjParent)
        lObjAdresEmail.Fill(lIntId)
        Return lObjAdresEmail
    End Function
    ''' <summary>
    ''' The XML overload fills the new address from an element instead of from the database.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lAdresEmail As New CAdresEmailPozycjiSlownika(lObjParent)
        lAdresEmail.FillObjectFromXml(lObjXmlElement)
        Return lAdresEmail
    End Function

End Class
