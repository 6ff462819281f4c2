''' <summary>
''' Filter item that matches a field against the Id of a chosen list entry and describes itself with
''' the entry's text, optionally prefixed by a caption.
''' </summary>
Public Class CFiltrListItem
    Inherits CBaseFiltrItem

    Private mvarInfo As String = ""

    Public Sub New(ByVal lStrFieldName As String, ByVal lObjItem As CListItem, Optional ByVal lStrInfo As String = "")
        MyBase.new(lStrFieldName)
        Item = lObjItem
        mvarInfo = lStrInfo
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName + " = " & ListItem.Id)
        End If
    End Sub

    Friend Property ListItem As CListItem
        Get
            Return Item
        End Get
        Set(ByVal Value As CListItem)
            Item = Value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lstr As String = ""
        If [Is] Then
            ' With Info "Status" and an entry whose Text is "A", this gives "Status: A"; a blank
            ' Info leaves just the text.
            lstr = IIf(Trim(mvarInfo) <> "", mvarInfo + ": ", "") & ListItem.Text
        End If
        Return lstr
    End Function

End Class
