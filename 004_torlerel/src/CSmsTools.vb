' Sends one email through System.Net.Mail using the current user's SMTP host, port, optional
' credentials and SSL flag, with a UTF-8 body. A failure is reported in a CRet instead of being
' thrown.
Imports System.Net
Imports System.Net.Mail

Public Class CSmsTools

    Friend Function SendEmail(ByVal lObjEmailMessage As CEmailMessage) As CRet
        Dim lRet As New CRet
        Dim lObjSmtp As New SmtpClient
        Dim lObjNetworkCredential As NetworkCredential = Nothing
        Dim lObjMailMessage As MailMessage = Nothing

        Try

            lObjMailMessage = New MailMessage(lObjEmailMessage.From, lObjEmailMessage.To)

            lObjMailMessage.BodyEncoding = System.Text.Encoding.UTF8
            ' A CC address is added only when it is not blank after trimming.
            If Trim(lObjEmailMessage.CC) <> "" Then
                lObjMailMessage.CC.Add(lObjEmailMessage.CC)
            End If
            lObjMailMessage.Subject = lObjEmailMessage.Subject
            lObjMailMessage.Body = lObjEmailMessage.Body

            lObjSmtp.Host = ObjApp.CurrentUser.SmtpHost
            lObjSmtp.Port = ObjApp.CurrentUser.SmtpPort

            If ObjApp.CurrentUser.SmtpAuthentication = CApp.YesNo.Yes Then
                lObjNetworkCredential = New NetworkCredential(ObjApp.CurrentUser.SmtpUserName, ObjApp.CurrentUser.SmtpPassword)
                lObjSmtp.Credentials = lObjNetworkCredential
            End If

            If ObjApp.CurrentUser.SmtpSsl = CApp.YesNo.Yes Then
                lObjSmtp.EnableSsl = True
            End If

            lObjSmtp.Send(lObjMailMessage)
        Catch ex As Exception
            ' The exception message becomes the failure text. The mail message and the SMTP client
            ' are disposed in Finally whether or not sending worked.
            lRet = New CRet(False, ex.Message)
        Finally
            If lObjMailMessage IsNot Nothing Then lObjMailMessage.Dispose()
            lObjSmtp.Dispose()
        End Try

        SendEmail = lRet
    End Function

End Class
