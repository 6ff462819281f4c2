' Collection over tbRejestryVat, ordered by Rodzaj and then Nazwa, creating a CRejestrVat for each
' row id or XML element. GetItemByRodzaj picks one register of a given kind.
Imports System.Xml

Public Class CRejestryVat
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRejestryVat"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRejestrVat(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRejestrVat()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Rodzaj, Nazwa"
    End Function

    ''' <summary>
    ''' Returns only the first register of the requested kind, even when several exist. Returns
    ''' Nothing if none is loaded.
    ''' </summary>
    Friend Function GetItemByRodzaj(lRodzaj As CRejestrVat.eRodzajVat) As CRejestrVat
        For Each loRejestr As CRejestrVat In Me
            If loRejestr.Rodzaj = lRodzaj Then
                Return loRejestr
            End If
        Next

        Return Nothing
    End Function
End Class
