' Holds the results of a registry choice: one CEwidencja in RetItem and a collection in RetItems.
Imports System.Windows.Forms

Public Class CUniListEwidencje

    Public RetItems As CCollection
    Public RetItem As CEwidencja

    Public Sub New()

    End Sub

End Class
