' Loads the document types of tbRodzajeDokumentowST as a collection sorted by Sort and then Nazwa.
' Each item is built as a CRodzajDokumentuST, either from a database id or from an XML element,
' and callers can pick one by role from the loaded items.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Xml

Public Class CRodzajeDokumentowST
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    'jaka tabela
    Protected Overrides Function TableName() As String
        TableName = "tbRodzajeDokumentowST"
    End Function

    'konstruktor obiektu dla kolekcji
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject = New CRodzajDokumentuST(Db)
        Call lObjItem.Fill(lIntId)
        GetDbObjectItem = lObjItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, _
                                   ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As New CRodzajDokumentuST(Db)
        Call lObjItem.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjItem
    End Function

    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Scans in enumeration order and returns the first item whose Rola matches, or Nothing when
    ''' none does; unlike CRodzajDokumentuST.GetRodzajDokumentuByRola it sends no query.
    ''' </summary>
    Friend Function GetByRola(ByVal Rola As CRodzajDokumentuST.ERola) As CRodzajDokumentuST
        Dim lObjItem As CRodzajDokumentuST

        For Each lObjItem In Me
            If lObjItem.Rola = Rola Then
                GetByRola = lObjItem
                Exit Function
            End If
        Next
        GetByRola = Nothing
    End Function

End Class
