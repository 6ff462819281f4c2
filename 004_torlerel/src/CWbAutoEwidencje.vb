''' <summary>
''' Keeps CWbAutoEwidencja items in CBaseSimpleCollection and adds lookup by SymbolEwidencji next to
''' the default lookup by position. Symbol lookups and Exist scan the items in order, so their cost
''' grows with the collection size.
''' </summary>
Public Class CWbAutoEwidencje
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(Index As Integer) As CWbAutoEwidencja
        Get
            Return MyBase.Item(Index)
        End Get
        Set(value As CWbAutoEwidencja)
            MyBase.Item(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Get returns the first item whose symbol matches, or Nothing. Set replaces every matching
    ''' item, using each match's Index as its position in the base collection.
    ''' </summary>
    Public Overloads Property ItemBySymbol(lStrSymbolEwidencji As String) As CWbAutoEwidencja
        Get
            Dim lObjWbAutoEwidencja As CWbAutoEwidencja
            For Each lObjWbAutoEwidencja In Me
                If lObjWbAutoEwidencja.SymbolEwidencji = lStrSymbolEwidencji Then
                    Return lObjWbAutoEwidencja
                End If
            Next
            Return Nothing
        End Get
        Set(value As CWbAutoEwidencja)
            Dim lObjWbAutoEwidencja As CWbAutoEwidencja
            For Each lObjWbAutoEwidencja In Me
                If lObjWbAutoEwidencja.SymbolEwidencji = lStrSymbolEwidencji Then
                    MyBase.Item(lObjWbAutoEwidencja.Index) = value
                End If
            Next
        End Set
    End Property

    Public Function Exist(lStrSymbolEwidencji As String) As Boolean
        Dim lObjWbAutoEwidencja As CWbAutoEwidencja
        For Each lObjWbAutoEwidencja In Me
            If lObjWbAutoEwidencja.SymbolEwidencji = lStrSymbolEwidencji Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
