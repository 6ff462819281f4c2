''' <summary>
''' Prepares text for embedding as XML content.
''' </summary>
Public Class CXmlTools

  Private lObjRetValidateXmlFile As CRet

  ''' <summary>
  ''' Text containing none of &amp; &lt; &gt; ' " is returned unchanged.
  ''' </summary>
  Public Shared Function ToXmlString(ByVal lStr As String) As String
    Dim lSpecialChars As Boolean = False
    If InStr(lStr, "&") > 0 Then lSpecialChars = True
    If InStr(lStr, "<") > 0 Then lSpecialChars = True
    If InStr(lStr, ">") > 0 Then lSpecialChars = True
    If InStr(lStr, "'") > 0 Then lSpecialChars = True
    If InStr(lStr, """") > 0 Then lSpecialChars = True
    If lSpecialChars Then
      ' Each "]]>" in the text is split across two CDATA sections, so "a]]>b" becomes
      ' "<![CDATA[a]]]]><![CDATA[>b]]>".
      Return "<![CDATA[" & lStr.Replace("]]>", "]]]]><![CDATA[>") & "]]>"
    Else
      Return lStr
    End If
  End Function

End Class
