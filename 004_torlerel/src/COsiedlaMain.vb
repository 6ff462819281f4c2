' Collection over tbOsiedla, ordered by Sort. GetDbObjectItem materialises each row id or XML
' element as a COsiedle, and ItemByNazwa looks up a loaded item by name.
Imports System.Xml

Public Class COsiedlaMain
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbOsiedla"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New COsiedle(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New COsiedle()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Scans linearly and returns the first item whose Nazwa equals the argument. Returns Nothing
    ''' if none matches or the collection is empty.
    ''' </summary>
    Friend Function ItemByNazwa(ByVal lStrNazwa As String) As COsiedle
        For Each loObject As COsiedle In Me
            If loObject.Nazwa = lStrNazwa Then
                Return loObject
            End If
        Next

        Return Nothing
    End Function
End Class
