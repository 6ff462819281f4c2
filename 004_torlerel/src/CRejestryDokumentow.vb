' Collection over tbRejestryDokumentow, ordered by Rola and then Nazwa, creating a
' CRejestrDokumentow for each row id or XML element. Two linear lookups return a loaded register
' by role or by symbol.
Imports System.Xml

Public Class CRejestryDokumentow
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRejestryDokumentow"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRejestrDokumentow(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRejestrDokumentow()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Rola, Nazwa"
    End Function

    ''' <summary>
    ''' When several registers share a role, only the first one encountered is returned; the others
    ''' cannot be reached through this method. Returns Nothing when no register has that role.
    ''' </summary>
    Friend Function GetItemByRole(lRola As CRejestrDokumentow.eRole) As CRejestrDokumentow
        For Each loRejestr As CRejestrDokumentow In Me
            If loRejestr.Rola = lRola Then
                Return loRejestr
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Uses exact equality on Symbol; the first match wins, and Nothing means no register has that
    ''' symbol.
    ''' </summary>
    Friend Function GetItemBySymbol(lStrSymbol As String) As CRejestrDokumentow
        For Each loRejestr As CRejestrDokumentow In Me
            If loRejestr.Symbol = lStrSymbol Then
                Return loRejestr
            End If
        Next

        Return Nothing
    End Function
End Class
