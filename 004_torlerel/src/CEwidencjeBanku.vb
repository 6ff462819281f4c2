Option Explicit On

Imports System.Xml

''' <summary>
''' Ledgers linked to one bank, read from tbEwidencjeBankow by IdBanku in Sort order.
''' </summary>
Public Class CEwidencjeBanku
Inherits CBaseDbCollection

#Region " Public constructors "

    Friend Sub New(ByVal lObjParent As CBank)
        MyBase.New(lObjParent)
    End Sub

#End Region

    ' $Description:  Zwraca nazwe pola relacji z obiektem macierzystym
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdBanku"
        End Get
    End Property

    ' $Description: Zwraca nazwe Tabeli obs³uguj¹cej ten obiekt
    Protected Overrides Function TableName() As String
        Return "tbEwidencjeBankow"
    End Function

    ' $Description: Tworzy i zwraca obiekt CEwidencjaBanku
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject

        ' The parent is passed before Fill, so items loaded here do not load their bank again.
        lObjItem = New CEwidencjaBanku(lObjParent)
        lObjItem.Fill(lIntId)
        Return lObjItem
    End Function

    ' $Description: Tworzy i zwraca obiekt CEwidencjaBanku
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As New CEwidencjaBanku(lObjParent)

        lObjItem.FillObjectFromXml(lObjXmlElement)
        Return lObjItem
    End Function

    ' $Description: Zwraca czêsc zapytania sql decyduj¹c¹ o kolejnoœci elementów kolekcji
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Linear search. The first item with an equal symbol wins, and Nothing means no match.
    ''' </summary>
    Public Function ItemBySymbolEwidencji(ByVal lStrSymbolEwidencji As String) As CEwidencjaBanku
        Dim lObjItem As CEwidencjaBanku

        For Each lObjItem In Me
            If lObjItem.SymbolEwidencji = lStrSymbolEwidencji Then
                Return lObjItem
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Copies each item's current Index into Sort, so the saved order follows the collection order.
    ''' </summary>
    Public Sub SetAutoSort()
        Dim lObjItem As CEwidencjaBanku

        For Each lObjItem In Me
            lObjItem.Sort = lObjItem.Index
        Next
    End Sub

End Class
