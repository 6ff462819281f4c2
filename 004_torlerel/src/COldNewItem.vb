''' <summary>
''' Holds one mapping from a source-database Id to the Id it received in the destination, tagged
''' with the object's type name.
''' </summary>
Public Class COldNewItem

    Public Name As String = ""
    Public OldId As Integer = 0
    Public NewId As Integer = 0

    Friend Sub New()

    End Sub

    Friend Sub New(ByVal lStrName As String, ByVal lIntOldId As Integer, ByVal lIntNewId As Integer)

        Name = lStrName
        OldId = lIntOldId
        NewId = lIntNewId

    End Sub

End Class
