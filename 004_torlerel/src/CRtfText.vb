''' <summary>
''' Holds RTF text with a whole-number width (default 16) and turns RTF into plain text by loading
''' it into a temporary RichTextBox and reading its Text.
''' </summary>
Public Class CRtfText

    Public RtfValue As String = ""
    Public CmWidth As Integer = 16

    Sub New()

    End Sub

    Sub New(ByVal lRtfText As String)
        Me.RtfValue = lRtfText
    End Sub

    Sub New(ByVal lRtfText As String, ByVal lWidthInCm As Single)
        Me.New(lRtfText)
        ' CInt rounds to the nearest integer with halves going to even, so 12.5 becomes 12 and
        ' 12.6 becomes 13.
        Me.CmWidth = CInt(lWidthInCm)
    End Sub

    Public Shared Function RtfToString(ByVal lRtfText As String) As String
        Using lObjRichtextBox As New Windows.Forms.RichTextBox
            ' The Rtf setter raises ArgumentException for text that is not valid RTF.
            lObjRichtextBox.Rtf = lRtfText
            RtfToString = lObjRichtextBox.Text
        End Using
    End Function

    Public Function ToText() As String
        ToText = CRtfText.RtfToString(RtfValue)
    End Function

End Class
