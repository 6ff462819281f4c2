''' <summary>
''' A list of values in the order added, read by position from 0 (Item, Count) or with For Each.
''' Callers add a value alone or under a name, e.g. GetRetValues adds every value under its field
''' name, so names repeat and do not identify a value: they are not kept.
''' </summary>
Public Class CCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal lStrName As String, ByVal lObjValue As Object) As Integer
        Return MyBase.Add(lObjValue)
    End Function

End Class
