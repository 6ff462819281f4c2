''' <summary>
''' Holds the meter readings of a settlement document, loaded from tbWskazaniaMiernikow through
''' IdDokumentuRozliczenia and built as CWskazanieMiernika from a row Id or an XML element. The
''' helpers walk from each reading to its meter and then to the meter type. One totals the types'
''' extra fees, and two overloads of Exist test either for a meter or for a component covered by any
''' reading's meter type.
''' </summary>
Public Class CWskazaniaMiernikow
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
        Return "tbWskazaniaMiernikow"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CWskazanieMiernika(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjWskazanieMiernika As CWskazanieMiernika = New CWskazanieMiernika(lObjParent)
        lObjWskazanieMiernika.FillObjectFromXml(lObjXmlElement)
        Return lObjWskazanieMiernika
    End Function
    ''' <summary>
    ''' Adds CenaDodOplaty once per reading, not once per distinct type: two readings of meters
    ''' sharing a type with fee 5 give 10, and no readings give 0.
    ''' </summary>
    Friend Function SumCenaDodatkowychOplatTypowMiernikow() As Decimal
        SumCenaDodatkowychOplatTypowMiernikow = 0
        Dim lObjWskazanieMiernika As CWskazanieMiernika
        For Each lObjWskazanieMiernika In Me
            SumCenaDodatkowychOplatTypowMiernikow += lObjWskazanieMiernika.Miernik.TypMiernika.CenaDodOplaty
        Next
    End Function
    ''' <summary>
    ''' Matches the reading's Miernik.Id against the given meter's Id, stopping at the first equal
    ''' one.
    ''' </summary>
    Friend Function Exist(ByVal lObjMiernik As CMiernik) As Boolean
        Exist = False
        Dim lWskazanieMiernika As CWskazanieMiernika
        For Each lWskazanieMiernika In Me
            If lWskazanieMiernika.Miernik.Id = lObjMiernik.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Searches each reading's meter type Skladniki by component Id. Exit For leaves only the inner
    ''' loop, so the outer loop still visits the remaining readings, but once the result is True it
    ''' never reverts.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean
        Exist = False
        Dim lWskazanieMiernika As CWskazanieMiernika
        For Each lWskazanieMiernika In Me
            Dim lSkladnikTypuMiernika As CSkladnikTypuMiernika
            For Each lSkladnikTypuMiernika In lWskazanieMiernika.Miernik.TypMiernika.Skladniki
                If lSkladnikTypuMiernika.Skladnik.Id = lObjSkladnik.Id Then
                    Exist = True
                    Exit For
                End If
            Next
        Next
    End Function
End Class
