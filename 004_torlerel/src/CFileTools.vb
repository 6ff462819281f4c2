' Reads a whole file into a byte array and writes byte arrays or text back to disk, reporting the
' outcome as a CRet instead of throwing. Each method starts from a default CRet. When an exception
' is caught, it is replaced with CRet(False, message), where the message names the file and
' carries the exception text.
Imports System.IO
Imports System.Text

Public Class CFileTools

    Friend Function ReadFromFile(ByVal lStrFileName As String, ByRef lBytes As Byte()) As CRet

        Dim lRet As New CRet

        Try
            Using lFs As New FileStream(lStrFileName, FileMode.Open, FileAccess.Read)
            Dim lBr As New BinaryReader(lFs)
            ' FileStream.Length is a Long. A file longer than the Integer range fails this
            ' implicit narrowing, and the Catch below reports it as a read failure.
            Dim lLength As Integer = lFs.Length
            lBytes = lBr.ReadBytes(lLength)
            ' A short read lets the method finish normally but reports failure, and lBytes still
            ' holds the bytes that were read.
            If lBytes.Length <> lLength Then
                lRet = New CRet(False, "Błąd podczas odczytywania zawartości pliku <" & lStrFileName & ">.")
            End If

            lBr.Close()
            lFs.Close()
            End Using

        Catch ex As Exception
            lRet = New CRet(False, "Nie można odczytać zawartości pliku <" & lStrFileName & ">." & vbCrLf & ex.Message)
        End Try

        Return lRet

    End Function

    Friend Function SaveToFile(ByVal lStrFileName As String, ByVal lBytes As Byte()) As CRet

        Dim lRet As New CRet

        Try
            ' OpenOrCreate keeps an existing file's content. The truncation below stops old
            ' trailing bytes from surviving when the new array is shorter.
            Using lFs As New FileStream(lStrFileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)

            Dim lLength As Integer = lFs.Length
            If lLength > 0 Then
                lFs.SetLength(0)
            End If

            Dim lBr As New BinaryWriter(lFs)
            lBr.Write(lBytes)

            lBr.Close()
            lFs.Close()
            End Using

        Catch ex As Exception
            lRet = New CRet(False, "Nie można zapisać pliku <" & lStrFileName & ">." & vbCrLf & ex.Message)
        End Try

        Return lRet

    End Function

    Public Shared Function SaveToTextFile(ByVal lStrFileName As String, ByVal lStrText As String, ByVal lEncoding As Encoding) As CRet

        Dim lRet As New CRet

        Try
            Using lFs As New FileStream(lStrFileName, FileMode.Create, FileAccess.ReadWrite)

            ' Depending on the encoding passed, StreamWriter may write that encoding's preamble
            ' before the text.
            Dim lSw As New StreamWriter(lFs, lEncoding)
            lSw.Write(lStrText)
            lSw.Close()

            lFs.Close()
            End Using

        Catch ex As Exception

            lRet = New CRet(False, "Nie można zapisać pliku <" & lStrFileName & ">." & vbCrLf & ex.Message)

        End Try

        Return lRet

    End Function

End Class
