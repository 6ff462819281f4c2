' Collection over tbRodzajeDokumentowSprzedazy, ordered by Sort and then Nazwa, creating a
' CRodzajDokumentuSprzedazy for each row id or XML element. ItemByName finds a kind by a fragment
' of its name.
Imports System.Xml

Public Class CRodzajeDokumentowSprzedazy
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRodzajeDokumentowSprzedazy"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRodzajDokumentuSprzedazy(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRodzajDokumentuSprzedazy()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Does a case-insensitive containment test through UCase and InStr. The first item whose Nazwa
    ''' contains the text wins, and an empty search text matches the first item.
    ''' </summary>
    Friend Function ItemByName(ByVal lStrSearchText As String) As CRodzajDokumentuSprzedazy
        For Each loRodzajDokumentu As CRodzajDokumentuSprzedazy In Me
            If InStr(UCase(loRodzajDokumentu.Nazwa), UCase(lStrSearchText)) > 0 Then
                Return loRodzajDokumentu
            End If
        Next

        Return Nothing
    End Function
End Class
