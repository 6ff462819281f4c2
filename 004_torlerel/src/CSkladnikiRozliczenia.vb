''' <summary>
''' Holds the components of a CRozliczenie, read from tbSkladnikiRozliczen by IdRozliczenia in Id
''' order. Factories build each CSkladnikRozliczenia under the given parent, from a row Id or from
''' an XML element. The three lookups share one rule: components are matched by Skladnik.Id, and the
''' first match in list order wins.
''' </summary>
Public Class CSkladnikiRozliczenia
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CRozliczenie)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRozliczenia"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiRozliczen"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbSkladnikiRozliczen.Id"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSkladnikRozliczenia(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = New CSkladnikRozliczenia(lObjParent)
        lObjSkladnikRozliczenia.FillObjectFromXml(lObjXmlElement)
        Return lObjSkladnikRozliczenia
    End Function
    ''' <summary>
    ''' Starts at False and leaves on the first Id match, so an empty collection or no match leaves
    ''' False.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean
        Exist = False
        Dim lSkladnikRozliczenia As CSkladnikRozliczenia
        For Each lSkladnikRozliczenia In Me
            If lSkladnikRozliczenia.Skladnik.Id = lObjSkladnik.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the first item with the same component Id, or Nothing, which callers must check
    ''' before using the result.
    ''' </summary>
    Public Function ItemBySkladnik(ByVal lObjSkladnik As CSkladnik) As CSkladnikRozliczenia
        For Each lObjSkladnikRozliczenia As CSkladnikRozliczenia In Me
            If lObjSkladnikRozliczenia.Skladnik.Id = lObjSkladnik.Id Then Return lObjSkladnikRozliczenia
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Gives the same result as ItemBySkladnik, but keeps the hit in a separate variable and leaves
    ''' with Exit For instead of returning inside the loop.
    ''' </summary>
    Friend Function GetSkladnikRozliczenia(ByVal lObjSkladnik As CSkladnik) As CSkladnikRozliczenia
        Dim lSkladnikRozliczenia As CSkladnikRozliczenia = Nothing
        Dim lSkladnikRozliczeniaReturned As CSkladnikRozliczenia = Nothing
        For Each lSkladnikRozliczenia In Me
            If lSkladnikRozliczenia.Skladnik.Id = lObjSkladnik.Id Then
                lSkladnikRozliczeniaReturned = lSkladnikRozliczenia
                Exit For
            End If
        Next
        Return lSkladnikRozliczeniaReturned
    End Function
End Class
