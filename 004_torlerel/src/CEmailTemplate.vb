' Collects what is needed to send one message: sender, subject, body, SMTP settings, a test flag,
' and two keyed collections of recipients and attachments. Recipients are keyed by e-mail address
' and attachments by bare file name. Adding a second entry with the same key is reported as a
' failed CRet with a Polish message, not as an exception. Removal looks entries up by the same
' keys.
Imports System.Net.Mail
Imports System.Net.Mime

Public Class CEmailTemplate

    Public From As String = ""
    Public Subject As String = ""
    Public Body As String = ""
    Public SmtpConfig As New CSmtpConfig
    Public Test As Boolean = False

    ''' <summary>
    ''' Both are VB Collections whose string keys compare without regard to letter case. Add with an
    ''' existing key and Remove with a missing key throw, and the methods below turn those throws
    ''' into CRet results.
    ''' </summary>
    Private mvarRecipients As New Collection
    Private mvarAttachments As New Collection

    Public Sub New()

    End Sub

    Public Sub New(lObjSmtpConfig As CSmtpConfig, lStrFrom As String, lStrSubject As String, lStrBody As String)
        Me.SmtpConfig = lObjSmtpConfig
        Me.From = lStrFrom
        Me.Subject = lStrSubject
        Me.Body = lStrBody
    End Sub

    Friend Function AddRecipient(lObjEmailRecipient As CEmailRecipient) As CRet
        Dim lRet As New CRet
        Try
            mvarRecipients.Add(lObjEmailRecipient, lObjEmailRecipient.AdresEmail)
        Catch ex As Exception
            lRet = New CRet(False, "Adresat jest już na liście!")
        End Try
        Return lRet
    End Function

    Friend Function RemoveRecipient(lObjEmailRecipient As CEmailRecipient) As CRet
        Dim lRet As New CRet

        Try
            mvarRecipients.Remove(lObjEmailRecipient.AdresEmail)
        Catch ex As Exception
            lRet = New CRet(False, "Błąd usuwania adresata!")
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' The key is the file-name part of the path, so two files with the same name in different
    ''' folders count as duplicates. The content type is application/pdf for a .pdf extension in any
    ''' letter case and application/octet-stream otherwise, and its Name is set to the file name.
    ''' </summary>
    Friend Function AddAttachment(lStrPathAndFileName As String) As CRet

        Dim lRet As New CRet()
        Dim lStrFileName As String = My.Computer.FileSystem.GetName(lStrPathAndFileName)

        Dim lObjContentType As System.Net.Mime.ContentType
        Dim lObjEmailAttachment As CEmailAttachment

        Select Case UCase(My.Computer.FileSystem.GetFileInfo(lStrPathAndFileName).Extension)
            Case ".PDF"
                lObjContentType = New ContentType("application/pdf")
            Case Else
                lObjContentType = New ContentType("application/octet-stream")
        End Select

        If Not IsNothing(lObjContentType) Then
            lObjContentType.Name = lStrFileName
            lObjEmailAttachment = New CEmailAttachment(lStrFileName, lStrPathAndFileName, lObjContentType)

            Try
                Me.Attachments.Add(lObjEmailAttachment, lStrFileName)
            Catch ex As Exception
                lRet = New CRet(False, "Załącznik o takiej nazwie jest już dołączony do wiadomości!")
            End Try
        End If

        Return lRet
    End Function

    Public Function RemoveAttachment(lStrFileName As String) As CRet
        Dim lRet As New CRet()
        Try
            mvarAttachments.Remove(lStrFileName)
        Catch ex As Exception
            lRet = New CRet(False, "Błąd usuwania załącznika!")
        End Try

        Return lRet
    End Function

    Friend ReadOnly Property Recipients() As Collection
        Get
            Return mvarRecipients
        End Get
    End Property

    Friend ReadOnly Property Attachments() As Collection
        Get
            Return mvarAttachments
        End Get
    End Property


End Class
