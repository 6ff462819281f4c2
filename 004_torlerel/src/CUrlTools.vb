' Static wrappers around WebUtility URL encoding and decoding for strings and byte arrays.
Imports System.Net
Imports System.Text

Public Class CUrlTools

  Public Shared Function EncodeToUrl(ByVal lStr As String) As String
    Return WebUtility.UrlEncode(lStr)
  End Function

  ''' <summary>
  ''' The bytes are Base64-encoded first, so '+', '/' and '=' come out percent-escaped.
  ''' </summary>
  Public Shared Function EncodeToUrl(ByVal lBytes As Byte()) As String
    Dim lStr As String = Convert.ToBase64String(lBytes)
    Return WebUtility.UrlEncode(lStr)
  End Function

  Public Shared Function DecodeFromUrl(ByVal lStr As String) As String
    Return WebUtility.UrlDecode(lStr)
  End Function

  ''' <summary>
  ''' Decodes percent-escapes directly in the bytes and reads the result as UTF-8, with no Base64
  ''' step.
  ''' </summary>
  Public Shared Function DecodeFromUrl(ByVal lBytes As Byte()) As String
    Return Encoding.UTF8.GetString(WebUtility.UrlDecodeToBytes(lBytes, 0, lBytes.Length))
  End Function

End Class
