''' <summary>
''' Supplies CBaseMainDbCollection with table tbTypyDokumentowCzynszowych, ordering by Sort then
''' Nazwa, and CTypDokumentuCzynszowego factories built from a database id or an XML element; two
''' lookups scan the loaded items by Nazwa.
''' </summary>
Public Class CTypyDokumentowCzynszowych

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyDokumentowCzynszowych"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CTypDokumentuCzynszowego(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CTypDokumentuCzynszowego
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Case-insensitive substring search, so "abc" finds "XABCY"; returns the first match in
    ''' enumeration order, or Nothing if none.
    ''' </summary>
    Friend Function ItemByName(lStrSearchText As String) As CTypDokumentuCzynszowego

        For Each lObjItem As CTypDokumentuCzynszowego In Me
            If InStr(UCase(lObjItem.Nazwa), UCase(lStrSearchText)) > 0 Then Return lObjItem
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Whole-value equality, so a partial name that ItemByName would accept returns Nothing here.
    ''' </summary>
    Friend Function ItemByNazwa(lStrNazwa As String) As CBaseDbObjectItem

        For Each lObjItem As CBaseDbObjectItem In Me
            If lObjItem.Nazwa = lStrNazwa Then Return lObjItem
        Next

        Return Nothing

    End Function

End Class
