''' <summary>
''' Wraps one HTML preview string, set once through the constructor.
''' </summary>
Public Class CFa3Prieview
    Public HtmlPreview As String = ""
    Public Sub New(lHtmlPreview As String)
        HtmlPreview = lHtmlPreview
    End Sub
End Class
