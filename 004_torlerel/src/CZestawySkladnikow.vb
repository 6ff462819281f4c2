''' <summary>
''' Supplies CBaseMainDbCollection with table tbZestawySkladnikow, ordering by Sort then Nazwa, and
''' CZestawSkladnikow factories filled from a database id or an XML element.
''' </summary>
Public Class CZestawySkladnikow

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZestawySkladnikow"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CZestawSkladnikow(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CZestawSkladnikow
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Compares Nazwa for exact equality across the loaded items and returns the first match as the
    ''' base item type, or Nothing when no name matches.
    ''' </summary>
    Friend Function ItemByNazwa(lStrNazwa As String) As CBaseDbObjectItem

        For Each lObjItem As CBaseDbObjectItem In Me
            If lObjItem.Nazwa = lStrNazwa Then Return lObjItem
        Next

        Return Nothing

    End Function

End Class
