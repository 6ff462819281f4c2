' Manages one file in the system temp directory, named with a timestamp plus GUID and the current
' extension. The file is filled from a byte array or copied from another file, and read back as
' bytes. Because the path is recomputed from FileExt on every access, FileExt must be set before
' writing, and changing it afterwards points at a different file. Failures are reported as CRet
' values, except in the two content constructors, which throw IOException.
Imports System.IO
Imports System.Drawing.Imaging

Public Class CTempFile
    ''' <summary>
    ''' Fixed at construction, so one instance always refers to the same base name.
    ''' </summary>
    Private mvarUniqueString As String = ""
    Private mvarTempPath As String = ""
    Private mvarFileExt As String = ""
    Private mvarBytesCount As Integer = 0

    Public Sub New()
        mvarTempPath = My.Computer.FileSystem.SpecialDirectories.Temp
        mvarUniqueString = GetUniqueString()
    End Sub

    Public Sub New(ByVal lBytes() As Byte, ByVal lStrFileExt As String)
        Me.New()
        mvarFileExt = lStrFileExt
        If Not CreateFromBinaryData(lBytes).BResult Then
            Throw New IOException("Nie można zapisać pliku <" & TempPathAndFileName & ">.")
        End If
    End Sub

    ''' <summary>
    ''' The extension is first taken after the last dot without the dot, e.g. "C:\d\a.pdf" gives
    ''' "pdf". CreateFromFile then replaces it with Path.GetExtension's ".pdf", so the dotted form
    ''' is what names the temp file.
    ''' </summary>
    Public Sub New(ByVal lStrSrcPathAndFileName As String)
        Me.New()

        Dim intPos As Integer = 0
        intPos = InStr(StrReverse(lStrSrcPathAndFileName), ".")
        If intPos > 0 Then
            mvarFileExt = Right(lStrSrcPathAndFileName, intPos - 1)
        End If

        Dim lRet As CRet = CreateFromFile(lStrSrcPathAndFileName)
        If Not lRet.BResult Then
            Throw New IOException(lRet.Description)
        End If

    End Sub

    Friend Function CreateFromBinaryData(ByVal lBytes() As Byte) As CRet
        CreateFromBinaryData = New CRet
        CreateFromBinaryData = SaveToFile(TempPathAndFileName, lBytes)
    End Function

    Friend Function CreateFromFile(ByVal lStrPathAndFileName As String) As CRet
        CreateFromFile = New CRet
        Dim bytes() As Byte = Nothing
        ' Set before writing because the temp path includes it. A path without an extension gives
        ' "", which the FileExt getter turns into ".tmp".
        FileExt = Path.GetExtension(lStrPathAndFileName)
        CreateFromFile = ReadFromFile(lStrPathAndFileName, bytes)

        If CreateFromFile.BResult Then
            CreateFromFile = SaveToFile(TempPathAndFileName, bytes)
        End If
    End Function

    ''' <summary>
    ''' Reads the whole temp file. It returns Nothing if anything throws or if fewer bytes arrive
    ''' than the stream length reported.
    ''' </summary>
    Friend Function ReadBytes() As Byte()
        Try
            ' Open file for reading.
            Dim fStream As New System.IO.FileStream(TempPathAndFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Read the bytes from the file with a reader object.
            Dim reader As New System.IO.BinaryReader(fStream)
            Dim fileLength As Integer = fStream.Length
            Dim lBytes() As Byte = reader.ReadBytes(fileLength)

            If lBytes.Length <> fileLength Then
                lBytes = Nothing
            End If

            reader.Close()
            fStream.Close()
            ReadBytes = lBytes
        Catch ex As Exception
            ReadBytes = Nothing
        End Try
    End Function

    Friend Function SaveBytes(ByVal lBytes() As Byte) As CRet
        SaveBytes = New CRet
        Try
            ' OpenOrCreate does not truncate, so the existing length is reset to zero; otherwise a
            ' shorter write would leave old trailing bytes.
            Using fStream As New System.IO.FileStream(TempPathAndFileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
            Dim fileLength As Integer = fStream.Length
            If fileLength > 0 Then
                fStream.SetLength(0)
            End If

            Dim writer As New System.IO.BinaryWriter(fStream)
            writer.Write(lBytes)

            writer.Close()
            fStream.Close()
            End Using
        Catch ex As Exception
            SaveBytes = New CRet(False, "Nie można zapisać pliku <" & TempPathAndFileName & ">." & vbNewLine & ex.Message)
        End Try
    End Function

    Private Function ReadFromFile(ByVal lStrFileName As String, ByRef lBytes() As Byte) As CRet
        ReadFromFile = New CRet
        Try
            ' Open file for reading.
            Dim fStream As New System.IO.FileStream(lStrFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Read the bytes from the file with a reader object.
            Dim reader As New System.IO.BinaryReader(fStream)
            Dim fileLength As Integer = fStream.Length
            lBytes = reader.ReadBytes(fileLength)

            If lBytes.Length <> fileLength Then
                ReadFromFile = New CRet(False, "Błąd podczas odczytywania zawartości pliku <" & lStrFileName & ">.")
            End If
            reader.Close()
            fStream.Close()
        Catch ex As Exception
            ReadFromFile = New CRet(False, "Nie można odczytać zawartości pliku <" & lStrFileName & ">." & vbNewLine & ex.Message)
        End Try
    End Function


    Private Function SaveToFile(ByVal lStrFileName As String, ByVal lBytes() As Byte) As CRet
        SaveToFile = New CRet
        Try
            ' Same truncate-then-write sequence as SaveBytes, but for an arbitrary target path.
            Using fStream As New System.IO.FileStream(lStrFileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
            Dim fileLength As Integer = fStream.Length
            If fileLength > 0 Then
                fStream.SetLength(0)
            End If

            Dim writer As New System.IO.BinaryWriter(fStream)
            writer.Write(lBytes)

            writer.Close()
            fStream.Close()
            End Using
        Catch ex As Exception
            SaveToFile = New CRet(False, "Nie można zapisać pliku <" & lStrFileName & ">." & vbNewLine & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Measured by opening the file on each call; a missing or unreadable file reports 0.
    ''' </summary>
    Friend ReadOnly Property BytesCount As Integer
        Get
            Dim fileLength As Integer = 0
            Try
                ' Open file for reading.
                Dim fStream As New System.IO.FileStream(TempPathAndFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim reader As New System.IO.BinaryReader(fStream)
                fileLength = fStream.Length
                reader.Close()
                fStream.Close()
            Catch ex As Exception
                fileLength = 0
            End Try
            BytesCount = fileLength
        End Get
    End Property

    ''' <summary>
    ''' Rereads the file on every access and can be Nothing under the same conditions as ReadBytes.
    ''' </summary>
    Friend ReadOnly Property Bytes As Byte()
        Get
            Bytes = ReadBytes()
        End Get
    End Property

    Friend ReadOnly Property TempPathAndFileName As String
        Get
            ' Joins the parts with no separator before the extension, so FileExt must carry its
            ' own leading dot, e.g. "<temp>\<14 digits><32 hex>.pdf".
            TempPathAndFileName = Me.mvarTempPath & "\" & mvarUniqueString & FileExt
        End Get
    End Property


    Private Function GetUniqueString() As String
        ' The timestamp only has one-second resolution; the "N" GUID adds 32 hex digits without
        ' hyphens so names created in the same second still differ.
        GetUniqueString = Format(Now, "yyyyMMddHHmmss") & Guid.NewGuid().ToString("N")
    End Function

    Friend Property FileExt As String
        Get
            If mvarFileExt = "" Then
                FileExt = ".tmp"
            Else
                FileExt = mvarFileExt
            End If
        End Get
        Set(value As String)
            mvarFileExt = value
        End Set
    End Property

End Class
