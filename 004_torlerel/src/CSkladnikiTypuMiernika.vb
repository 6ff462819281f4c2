''' <summary>
''' Holds the components attached to a CTypMiernika, read from tbSkladnikiTypowMiernikow by
''' IdTypuMiernika. Each CSkladnikTypuMiernika is built under the given parent from a row Id or an
''' XML element. Exist checks whether a component is a member.
''' </summary>
Public Class CSkladnikiTypuMiernika
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CTypMiernika)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdTypuMiernika"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowMiernikow"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSkladnikTypuMiernika(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSkladnikTypuMiernika As CSkladnikTypuMiernika = New CSkladnikTypuMiernika(lObjParent)
        lObjSkladnikTypuMiernika.FillObjectFromXml(lObjXmlElement)
        Return lObjSkladnikTypuMiernika
    End Function
    ''' <summary>
    ''' Compares Skladnik.Id, so which CSkladnik object is passed does not matter as long as the Id
    ''' matches. It returns False when the list is empty and stops at the first match.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean
        Exist = False
        Dim lSkladnikTypuMiernika As CSkladnikTypuMiernika
        For Each lSkladnikTypuMiernika In Me
            If lSkladnikTypuMiernika.Skladnik.Id = lObjSkladnik.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function
End Class
