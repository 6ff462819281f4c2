''' <summary>
''' Holds CWbAutoRachunekBankowy objects in a CBaseSimpleCollection and adds lookups by main account
''' number and by NrRachunku. Every lookup is a linear For Each scan that stops at the first exact
''' string match. The two properties return Nothing, and Exist returns False, when nothing matches.
''' </summary>
Public Class CWbAutoRachunkiBankowe
    Inherits CBaseSimpleCollection

    Default Public Overloads Property ItemByIndex(ByVal Index As Integer) As CWbAutoRachunekBankowy
        Get
            ItemByIndex = CType(Me.Item(Index), CWbAutoRachunekBankowy)
        End Get
        Set(ByVal Value As CWbAutoRachunekBankowy)
            Me.Item(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' If several accounts share a main account number, the earliest one in the collection is
    ''' returned.
    ''' </summary>
    Public ReadOnly Property ItemByNrRachunkuGlownego(ByVal lStrNrRachunkuGlownego As String) As CWbAutoRachunekBankowy
        Get
            Dim lObjRachunek As CWbAutoRachunekBankowy

            For Each lObjRachunek In Me
                If lObjRachunek.NrRachunkuGlownego = lStrNrRachunkuGlownego Then
                    ItemByNrRachunkuGlownego = lObjRachunek
                    Return lObjRachunek
                End If
            Next

            ' Jesli nie znajdzie żadnego rachunku macierzystego
            ItemByNrRachunkuGlownego = Nothing

        End Get
    End Property

    ''' <summary>
    ''' Compares against NrRachunku, not the main account number, and returns the first match.
    ''' </summary>
    Public ReadOnly Property ItemBy20Cyfr(ByVal lStr20Cyfr As String) As CWbAutoRachunekBankowy
        Get
            Dim lObjRachunek As CWbAutoRachunekBankowy

            For Each lObjRachunek In Me
                If lObjRachunek.NrRachunku = lStr20Cyfr Then
                    ItemBy20Cyfr = lObjRachunek
                    Return lObjRachunek
                End If
            Next

            ' Jesli nie znajdzie żadnego rachunku macierzystego
            ItemBy20Cyfr = Nothing

        End Get
    End Property

    ''' <summary>
    ''' Same test as ItemByNrRachunkuGlownego, answering only whether a match exists.
    ''' </summary>
    Public Function Exist(ByVal lStrNrRachunkuGlownego As String) As Boolean

        Dim lObjRachunek As CWbAutoRachunekBankowy

        For Each lObjRachunek In Me
            If lObjRachunek.NrRachunkuGlownego = lStrNrRachunkuGlownego Then
                Return True
            End If
        Next

        Return False

    End Function

End Class
