' Keeps the raw text of an imported file row with its row number. Messages about the row are
' collected in InfoListItems.
Imports torlerel.CApp

Public Class CWbAutoOrygFileRow
    Inherits CObject

    Friend NrWiersza As Integer = 0
    Friend OrygFileRowText As String = ""
    Private mvarInfoListItems As Collection

    Public Sub New()

    End Sub
    Public Sub New(ByVal lIntNrWiersza As Integer, ByVal lStrOrygFileRowText As String)
        NrWiersza = lIntNrWiersza
        OrygFileRowText = lStrOrygFileRowText
    End Sub

    ''' <summary>
    ''' The collection is created on first access, so this getter never returns Nothing.
    ''' </summary>
    Friend ReadOnly Property InfoListItems As Collection
        Get
            If IsNothing(mvarInfoListItems) Then
                mvarInfoListItems = New Collection
            End If
            InfoListItems = mvarInfoListItems
        End Get
    End Property
End Class
