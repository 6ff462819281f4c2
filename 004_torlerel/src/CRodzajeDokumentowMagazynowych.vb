' Collection over tbRodzajeDokumentowMagazynowych, ordered by IdTypu, then RodzajDok descending,
' then Sort and Nazwa. It creates a CRodzajDokumentuMagazynowego for each row id or XML element.
' Two lookups find a kind by a fragment of its name or by its RodzajDok value.
Imports System.Xml

Public Class CRodzajeDokumentowMagazynowych
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRodzajeDokumentowMagazynowych"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRodzajDokumentuMagazynowego(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRodzajDokumentuMagazynowego()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY IdTypu, RodzajDok DESC, Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Tests containment, not equality: both strings are upper-cased and InStr &gt; 0 means the
    ''' text occurs anywhere in Nazwa. For example, "wz" matches a Nazwa containing "WZ". An empty
    ''' search text gives InStr 1, so it returns the first item.
    ''' </summary>
    Friend Function ItemByName(ByVal lStrSearchText As String) As CRodzajDokumentuMagazynowego
        For Each loRodzajDokumentu As CRodzajDokumentuMagazynowego In Me
            If InStr(UCase(loRodzajDokumentu.Nazwa), UCase(lStrSearchText)) > 0 Then
                Return loRodzajDokumentu
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first kind whose RodzajDok equals the argument, or Nothing.
    ''' </summary>
    Friend Function ItemByRodzajDok(ByVal lRodzajDok As CRodzajDokumentuMagazynowego.eRodzajDok) As CRodzajDokumentuMagazynowego
        For Each loRodzajDok As CRodzajDokumentuMagazynowego In Me
            If loRodzajDok.RodzajDok = lRodzajDok Then
                Return loRodzajDok
            End If
        Next

        Return Nothing
    End Function
End Class
