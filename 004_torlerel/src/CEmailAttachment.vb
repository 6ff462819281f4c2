' Holds one mail attachment's file name, full path and MIME content type;
' CEmailTemplate.AddAttachment builds these and keys them by file name.
Imports System.Net.Mail
Imports System.Net.Mime

Public Class CEmailAttachment

    Public FileName As String = ""
    Public FilePath As String = ""
    Public ContentType As New System.Net.Mime.ContentType

    Public Sub New()

    End Sub

    Public Sub New(lStrFileName As String, lStrFilePath As String, lObjContentType As ContentType)
        Me.FilePath = lStrFilePath
        Me.FileName = lStrFileName
        Me.ContentType = lObjContentType
    End Sub

End Class
