''' <summary>
''' Wraps CBaseSimpleCollection as a typed collection of CWbAutoRejestrDokumentow: the default
''' indexer casts what the base Item holds, and the symbol lookup walks the elements in enumeration
''' order.
''' </summary>
Public Class CWbAutoRejestryDokumentow
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(ByVal Index As Integer) As CWbAutoRejestrDokumentow
        Get
            ' CType fails with an InvalidCastException if the slot holds an object of any other
            ' type.
            ItemByIndex = CType(Me.Item(Index), CWbAutoRejestrDokumentow)
        End Get
        Set(ByVal Value As CWbAutoRejestrDokumentow)
            Me.Item(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the first register whose Ewidencja.SymbolEwidencji matches, or Nothing.
    ''' </summary>
    Public ReadOnly Property ItemBySymbolEwidencji(ByVal lStrSymbolEwidencji As String) As CWbAutoRejestrDokumentow
        Get
            'znajdz w kolekcji rejestr dokumentów przynależnych do danego rachunku
            Dim lObjRejestry As CWbAutoRejestrDokumentow

            ' Each enumerated element is cast to CWbAutoRejestrDokumentow through the typed loop
            ' variable.
            For Each lObjRejestry In Me
                ' Each register must have a non-null Ewidencja before its symbol is compared.
                If lObjRejestry.Ewidencja.SymbolEwidencji = lStrSymbolEwidencji Then
                    ItemBySymbolEwidencji = lObjRejestry
                    Return lObjRejestry
                End If
            Next

            ItemBySymbolEwidencji = Nothing

        End Get
    End Property
End Class
