' Collects the parts of an outgoing e-mail: sender, recipient, CC text, subject, body and a
' collection of System.Net.Mail Attachment objects. The path overload of AddAttachment loads a
' file into memory and passes it to the stream overload. The stream overload chooses the MIME type
' from the extension and adds the attachment. Send in CSmtpTools copies these attachments into its
' MailMessage and leaves them to this object's owner.
Imports System.Net.Mail
Imports System.Net.Mime

Public Class CEmailMessage
    Public Enum eAttachmentType
        Pdf
    End Enum
    Private mvarFrom As String = ""
    Private mvarTo As String = ""
    Private mvarCC As String = ""
    Private mvarSubject As String = ""
    Private mvarBody As String = ""
    Private mvarAttachments As New Collection
    Public Sub New()

    End Sub
    Public Sub New(ByVal lStrFrom As String, ByVal lStrTo As String, ByVal lStrSubject As String, ByVal lStrBody As String)
        mvarFrom = lStrFrom
        mvarTo = lStrTo
        mvarSubject = lStrSubject
        mvarBody = lStrBody
    End Sub
    ''' <summary>
    ''' If the file cannot be opened or read, this returns a failed CRet with a fixed message rather
    ''' than throwing.
    ''' </summary>
    Friend Function AddAttachment(ByVal lStrPathAndFileName As String) As CRet
        Dim lObjRet As New CRet
        Dim lStream As IO.Stream
        Dim lStrFileName As String = ""

        lStrFileName = My.Computer.FileSystem.GetName(lStrPathAndFileName)
        Try
            lStream = New IO.FileStream(lStrPathAndFileName, IO.FileMode.Open, IO.FileAccess.Read)
            ' Copying into memory lets the file be closed at once, so the attachment no longer
            ' depends on the file.
            Dim lMemoryStream As New IO.MemoryStream
            lStream.CopyTo(lMemoryStream)
            ' CopyTo leaves the position at the end, so this rewind is needed or the attachment
            ' would read no data.
            lMemoryStream.Position = 0
            lObjRet = AddAttachment(lStrFileName, lMemoryStream)
            lStream.Close()
            lStream = Nothing
        Catch ex As Exception
            lObjRet = New CRet(False, "Nie można odczytać pliku!")
        End Try

        Return lObjRet
    End Function
    Friend Function AddAttachment(ByVal lStrAttachmentFileName As String, ByVal lObjStream As IO.Stream) As CRet
        Dim lObjRet As New CRet
        Dim lObjAttachment As Attachment = Nothing
        ' Upper-casing makes the match ignore case: report.pdf and REPORT.Pdf both get
        ' application/pdf, and any other extension gets application/octet-stream.
        Dim lStrFileExt As String = UCase(My.Computer.FileSystem.GetFileInfo(lStrAttachmentFileName).Extension)
        Dim lObjContentType As ContentType

        Select Case lStrFileExt
            Case ".PDF"
                lObjContentType = New ContentType(System.Net.Mime.MediaTypeNames.Application.Pdf)
            Case Else
                lObjContentType = New ContentType(System.Net.Mime.MediaTypeNames.Application.Octet)
        End Select
        If Not IsNothing(lObjContentType) Then
            ' Name is the file name the recipient sees. The stream is attached as it is, so it
            ' must stay open until the message has been sent.
            lObjContentType.Name = lStrAttachmentFileName
            lObjAttachment = New Attachment(lObjStream, lObjContentType)
            Attachments.Add(lObjAttachment)
        End If

        Return lObjRet
    End Function
    Friend Property From As String
        Get
            From = mvarFrom
        End Get
        Set(ByVal Value As String)
            mvarFrom = Value
        End Set
    End Property
    Friend Property [To] As String
        Get
            [To] = mvarTo
        End Get
        Set(ByVal Value As String)
            mvarTo = Value
        End Set
    End Property
    Friend Property Subject As String
        Get
            Subject = mvarSubject
        End Get
        Set(ByVal Value As String)
            mvarSubject = Value
        End Set
    End Property
    Friend Property Body As String
        Get
            Body = mvarBody
        End Get
        Set(ByVal Value As String)
            mvarBody = Value
        End Set
    End Property
    Friend Property CC As String
        Get
            CC = mvarCC
        End Get
        Set(ByVal Value As String)
            mvarCC = Value
        End Set
    End Property
    Friend Property Attachments As Collection
        Get
            Attachments = mvarAttachments
        End Get
        Set(ByVal Value As Collection)
            mvarAttachments = Value
        End Set
    End Property
End Class
