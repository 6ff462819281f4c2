''' <summary>
''' Holds the item rows of a settlement document, read from tbPozycjeDokumentowRozliczen through the
''' IdDokumentuRozliczenia column and sorted by Id. The base collection gets the table, the parent
''' key and the ordering from this class. It also gets two factories that build each
''' CPozycjaDokumentuRozliczenia under the supplied parent, filling it either from a row Id or from
''' an XML element. A typed indexer and two lookups by component Id sit on top of that list.
''' </summary>
Public Class CPozycjeDokumentuRozliczenia
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CDokumentRozliczenia)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdDokumentuRozliczenia"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowRozliczen"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbPozycjeDokumentowRozliczen.Id"
    End Function
    ''' <summary>
    ''' Builds the item under the given parent first, and only then does Fill load row lIntId, so
    ''' the item has its owner before its data arrives.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaDokumentuRozliczenia(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia = New CPozycjaDokumentuRozliczenia(lObjParent)
        lObjPozycjaDokumentuRozliczenia.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycjaDokumentuRozliczenia
    End Function
    ''' <summary>
    ''' The setter adopts the item: it points Value.Parent at this collection's owner and writes the
    ''' slot into Index before storing it, so an item moved in from elsewhere reports the right
    ''' owner and position; Value must not be Nothing.
    ''' </summary>
    Public Overridable Default Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentuRozliczenia
        Get
            Return DirectCast(List.Item(Index), CPozycjaDokumentuRozliczenia)
        End Get
        Set(ByVal Value As CPozycjaDokumentuRozliczenia)
            With Value
                .Parent = Parent
                Dim lObject As CBaseDbObject = DirectCast(Value, CBaseDbObject)
                lObject.Index = Index
            End With
            List.Item(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' Matches by Skladnik.Id rather than by reference, so a different CSkladnik object carrying
    ''' the same Id counts as present; an empty collection gives False.
    ''' </summary>
    Friend Function ExistSkladnik(ByVal lObjItem As CSkladnik) As Boolean
        For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Me
            If lObjPozycjaDokumentuRozliczenia.Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the first item in list order whose component Id matches, or Nothing when none does.
    ''' </summary>
    Friend Function ItemBySkladnik(ByVal lObjItem As CSkladnik) As CPozycjaDokumentuRozliczenia
        For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Me
            If lObjPozycjaDokumentuRozliczenia.Skladnik.Id = lObjItem.Id Then Return lObjPozycjaDokumentuRozliczenia
        Next
        Return Nothing
    End Function
End Class
