Imports System.Collections.Specialized

''' <summary>
''' Keys compare case-insensitively by default. Duplicate keys are kept, and lookup returns the
''' first.
''' </summary>
Public Class CKeyObjectValueCollection
    Inherits NameObjectCollectionBase

    Public Sub Add(ByVal lStrKey As String, ByVal lObjValue As Object)

        'Parameters:
        '   name: The key of the entry to add. The key can be a null reference.
        'value: The value of the entry to add. The value can be a null reference.

        BaseAdd(lStrKey, lObjValue)

    End Sub

    Default Public ReadOnly Property Item(ByVal lStrKey As String) As Object
        Get
            Return BaseGet(lStrKey)
        End Get
    End Property

    Public Function Contains(ByVal lStrKey As String) As Boolean

        ' A key stored with a Nothing value reports as absent.
        Return Not IsNothing(BaseGet(lStrKey))

    End Function

End Class
