''' <summary>
''' Collection of virtual accounts with typed access by index and a linear search by number.
''' ItemBy20Cyfr walks the items in order and returns the first whose NrRachunku equals the given
''' string, or Nothing when none matches.
''' </summary>
Public Class CWbAutoRachunkiWirtualne
    Inherits CBaseSimpleCollection


    Default Public Shadows Property ItemByIndex(ByVal Index As Integer) As CWbAutoRachunekWirtualny
        Get
            ItemByIndex = MyBase.Item(Index)
        End Get
        Set(ByVal Value As CWbAutoRachunekWirtualny)
            MyBase.Item(Index) = Value
        End Set
    End Property

    ReadOnly Property ItemBy20Cyfr(ByVal lStr20Cyfr As String) As CWbAutoRachunekWirtualny
        Get
            Dim lObj As CWbAutoRachunekWirtualny

            For Each lObj In Me
                If lObj.NrRachunku = lStr20Cyfr Then
                    Return lObj
                End If
            Next
            Return Nothing
        End Get
    End Property

End Class
