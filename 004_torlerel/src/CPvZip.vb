' Compresses and decompresses byte arrays with GZip or Deflate entirely in memory, computes and
' checks MD5 digests, and converts between ASCII text and bytes. Compress and DeCompress hand
' their result back through a ByRef array. On an exception they return a CRet built with False and
' the exception message; otherwise they return a default CRet. One MD5 instance is kept per object
' and reused by CreateCRC and CheckCRC.
Imports System.Text
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography

Public NotInheritable Class CPvZip

    Public Enum eCompressionType
        GZip = 1
        Deflate = 2
    End Enum

    Private ObjMd5 As New MD5CryptoServiceProvider

    Private Function Compress(ByVal lData() As Byte, ByVal lCompressionType As eCompressionType, ByRef lDataCompressed() As Byte) As CRet
        Dim lObjMemoryStream As New IO.MemoryStream
        Dim lStream As Stream = Nothing
        Dim lObjRet As New CRet
        Try
            Select Case lCompressionType
                Case eCompressionType.GZip
                    ' Setting leaveOpen to True keeps the memory stream readable after the
                    ' compressor is closed; closing the compressor is what flushes the final block
                    ' before the copy below.
                    lStream = New GZipStream(lObjMemoryStream, CompressionMode.Compress, True)
                Case eCompressionType.Deflate
                    lStream = New DeflateStream(lObjMemoryStream, CompressionMode.Compress, True)
            End Select
            ' An unknown compression type leaves lStream as Nothing, and the resulting exception
            ' becomes a failure CRet.
            lStream.Write(lData, 0, lData.Length)
            lStream.Close()
            ReDim lDataCompressed(lObjMemoryStream.Length - 1)
            lObjMemoryStream.Seek(0, SeekOrigin.Begin)
            lObjMemoryStream.Read(lDataCompressed, 0, lDataCompressed.Length)
        Catch lObjEx As Exception
            lObjRet = New CRet(False, lObjEx.Message)
        Finally
            lObjMemoryStream.Close()
        End Try
        Return lObjRet
    End Function

    Private Function DeCompress(ByVal lData() As Byte, ByVal lCompressionType As eCompressionType, ByRef lDataDeCompressed() As Byte) As CRet
        Dim lObjMemoryStream As New IO.MemoryStream
        Dim lStream As Stream = Nothing
        Dim lObjRet As New CRet
        Try
            Select Case lCompressionType
                Case eCompressionType.GZip
                    lStream = New GZipStream(New IO.MemoryStream(lData), CompressionMode.Decompress)
                Case eCompressionType.Deflate
                    lStream = New DeflateStream(New IO.MemoryStream(lData), CompressionMode.Decompress)
            End Select
            lStream.CopyTo(lObjMemoryStream)
            lStream.Close()
            ' Empty output gives ReDim with an upper bound of -1, which produces an empty array.
            ReDim lDataDeCompressed(lObjMemoryStream.Length - 1)
            lObjMemoryStream.Seek(0, SeekOrigin.Begin)
            lObjMemoryStream.Read(lDataDeCompressed, 0, lDataDeCompressed.Length)
        Catch lObjEx As Exception
            lObjRet = New CRet(False, lObjEx.Message)
        Finally
            lObjMemoryStream.Close()
        End Try
        Return lObjRet
    End Function

    Private Function CheckCRC(ByVal crc() As Byte, ByVal lData() As Byte) As Boolean
        Dim lCRC() As Byte = ObjMd5.ComputeHash(lData)
        ' Only crc.Length bytes of the 16-byte MD5 digest are compared. An empty crc gives True,
        ' and more than 16 bytes raise an out-of-range error.
        For i As Integer = 0 To crc.Length - 1
            If (crc(i) <> lCRC(i)) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function CreateCRC(ByVal lData() As Byte) As Byte()
        Return ObjMd5.ComputeHash(lData)
    End Function
    '''' konwertuje tablice bytow na tekst w formacie ASCII
    Private Function ConvertToString(ByVal lData() As Byte) As String
        ' Any byte above 127 decodes as '?'.
        Return Encoding.ASCII.GetString(lData, 0, lData.Length)
    End Function
    '''' konwertuje tekst lText w formacie ASCII na tablice bytow
    Private Function ConvertToArray(ByVal lText As String) As Byte()
        ' Any character outside ASCII encodes as '?' (63).
        Return Encoding.ASCII.GetBytes(lText)
    End Function

End Class
