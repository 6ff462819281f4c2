''' <summary>
''' Supplies CBaseMainDbCollection with table tbSposobyZaplaty, an ORDER BY Sort clause and two
''' CSposobZaplaty factories, one filled from a database id and one from an XML element, and adds a
''' name search over the items already loaded.
''' </summary>
Public Class CSposobyZaplaty

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbSposobyZaplaty"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CSposobZaplaty(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CSposobZaplaty
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Case-insensitive substring match that returns the first hit in enumeration order, so "abc"
    ''' finds "XABCY"; an empty search text matches the first item whose Nazwa is not empty.
    ''' </summary>
    Friend Function ItemByName(lStrSearchText As String) As CSposobZaplaty

        For Each lObjItem As CSposobZaplaty In Me
            If InStr(UCase(lObjItem.Nazwa), UCase(lStrSearchText)) > 0 Then Return lObjItem
        Next

        Return Nothing

    End Function

End Class
