''' <summary>
''' Collection over table tbNieruchomosci, ordered by Sort. GetDbObjectItem turns each row id into a
''' CNieruchomosc, filled from the database, or turns each XML element into one. ItemByNazwa
''' searches the loaded items by name.
''' </summary>
Public Class CNieruchomosciMain
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbNieruchomosci"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CNieruchomosc(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    ''' <summary>
    ''' Unlike the id overload, this one creates the item without a Db reference and fills it only
    ''' from the element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CNieruchomosc()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Scans linearly and returns the first item, in enumeration order, whose Nazwa equals the
    ''' argument. Returns Nothing when none matches, including on an empty collection.
    ''' </summary>
    Friend Function ItemByNazwa(ByVal lStrNazwa As String) As CNieruchomosc
        For Each loObject As CNieruchomosc In Me
            If loObject.Nazwa = lStrNazwa Then
                Return loObject
            End If
        Next

        Return Nothing
    End Function
End Class
