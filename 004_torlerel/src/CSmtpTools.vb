' Sends e-mail over SMTP in three ways. Send delivers one CEmailMessage synchronously, using the
' current user's SMTP settings from ObjApp. SendReport exports a report to PDF in memory and
' passes it on through ObjApp.SendEmailMessage. SendAsync starts a BackgroundWorker that runs
' SendEmailTemplate over a template's recipients, raising AsyncProgress before each recipient and
' AsyncCompleted with the final CRet. StopAsync works only after SendAsync has created the worker.
Imports System.ComponentModel
Imports System.Net.Mail

Public Class CSmtpTools

    Public Delegate Sub AsyncProgressEventHandler(ByVal lObjAsyncState As CAsyncState)
    Public Delegate Sub AsyncCompletedEventHandler(ByVal lObjRet As CRet)
    ''' <summary>
    ''' Raised from the worker's ProgressChanged and RunWorkerCompleted handlers, which
    ''' BackgroundWorker runs on the starting thread's synchronization context, such as a form's UI
    ''' thread.
    ''' </summary>
    Public Event AsyncProgress As AsyncProgressEventHandler
    Public Event AsyncCompleted As AsyncCompletedEventHandler

    ''' <summary>
    ''' One instance is reused for the whole run and ReportProgress is asynchronous, so a handler
    ''' may already see values set for a later recipient.
    ''' </summary>
    Public Class CAsyncState
        Public CurrentEmailNumber As Integer = 0
        Public EmailCount As Integer = 0
        Public CurrentRecipient As String = ""
        Public ErrorMessage As String = ""
    End Class

    ''' <summary>
    ''' Set on the worker thread when DoWork starts and cleared in RunWorkerCompleted, so it is
    ''' still False just after SendAsync returns.
    ''' </summary>
    Public InProgressAsync As Boolean = False
    Private WithEvents ObjBackgroundWorker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Any failure, from an invalid address to an SMTP error, is caught and returned as a failed
    ''' CRet. Its text joins the exception message and the inner exception's message with a line
    ''' break. Otherwise the initial CRet is returned.
    ''' </summary>
    Friend Function Send(ByVal lObjEmailMessage As CEmailMessage, Optional ByVal lSendToBCCRecipient As CApp.YesNo = CApp.YesNo.Yes) As CRet
        Dim lObjRet As New CRet
        Dim lCrpAttachment As Attachment
        Dim lObjSmtpClient As SmtpClient = Nothing
        Dim lObjMailMessage As MailMessage = Nothing

        Try
            lObjMailMessage = New MailMessage(lObjEmailMessage.From, lObjEmailMessage.To)
            ' The BCC copy goes out only when the caller allows it and the user has a BCC address
            ' set.
            If lSendToBCCRecipient = CApp.YesNo.Yes And ObjApp.CurrentUser.SmtpBCCEmail <> "" Then
                lObjMailMessage.Bcc.Add(ObjApp.CurrentUser.SmtpBCCEmail)
            End If
            If Trim(lObjEmailMessage.CC) <> "" Then
                ' The whole CC text is passed in one call, so a comma-separated list of addresses
                ' is accepted.
                lObjMailMessage.CC.Add(lObjEmailMessage.CC)
            End If
            lObjMailMessage.Subject = lObjEmailMessage.Subject
            ' The signature is appended only when the body doesn't already contain it. InStr
            ' returns the start position for an empty search text, so an empty signature is never
            ' appended.
            If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes And InStr(lObjEmailMessage.Body, ObjApp.CurrentUser.SmtpStopka) = 0 Then
                lObjMailMessage.Body = lObjEmailMessage.Body & vbNewLine & vbNewLine & ObjApp.CurrentUser.SmtpStopka
            Else
                lObjMailMessage.Body = lObjEmailMessage.Body
            End If
            lObjMailMessage.Body = lObjMailMessage.Body & vbNewLine & vbNewLine & "Wiadomość wygenerowana przez oprogramowanie Pro Norsarix Księgowość SM/WM"
            ' Set last: the first Body set fixed ASCII when the text and footer had no Polish letters.
            lObjMailMessage.BodyEncoding = System.Text.Encoding.UTF8
            For Each lCrpAttachment In lObjEmailMessage.Attachments
                lObjMailMessage.Attachments.Add(lCrpAttachment)
            Next
            lObjSmtpClient = New SmtpClient(ObjApp.CurrentUser.SmtpHost, ObjApp.CurrentUser.SmtpPort)
            lObjSmtpClient.DeliveryMethod = SmtpDeliveryMethod.Network

            ' In milliseconds: a send that takes more than 60 seconds fails with a timeout.
            lObjSmtpClient.Timeout = 60000
            ' Without authentication the client keeps its default credential settings.
            If ObjApp.CurrentUser.SmtpAuthentication = CApp.YesNo.Yes Then
                lObjSmtpClient.UseDefaultCredentials = False
                lObjSmtpClient.Credentials = New System.Net.NetworkCredential(ObjApp.CurrentUser.SmtpUserName, ObjApp.CurrentUser.SmtpPassword)
            End If
            If ObjApp.CurrentUser.SmtpSsl = CApp.YesNo.Yes Then
                lObjSmtpClient.EnableSsl = True
            End If
            lObjSmtpClient.Send(lObjMailMessage)

        Catch ex As Exception
            Dim lStrMsg As String = ""
            lStrMsg = ex.Message
            If Not IsNothing(ex.InnerException) Then
                lStrMsg = lStrMsg & vbCrLf & ex.InnerException.Message
            End If
            lObjRet = New CRet(False, lStrMsg)
        Finally
            If Not IsNothing(lObjMailMessage) Then
                ' The caller's attachments are left open for the caller.
                lObjMailMessage.Attachments.Clear()
                lObjMailMessage.Dispose()
            End If
            If Not IsNothing(lObjSmtpClient) Then
                lObjSmtpClient.Dispose()
            End If
        End Try

        Return lObjRet
    End Function
    Public Function SendReport(ByVal lStrTo As String, lStrSubject As String, lStrBody As String, lObjReport As CBaseReport) As CRet
        Dim lObjRet As New CRet
        Dim lObjCrpReport As CCrpReport = Nothing
        Dim lObjEmailMessage As CEmailMessage = Nothing
        Dim lMemoryStream As IO.Stream = Nothing

        ' The wait cursor is shown around each slow step and restored right after it, before that
        ' step's result is checked.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        lObjCrpReport = New CCrpReport
        lObjRet = lObjCrpReport.SetReport(lObjReport)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If lObjRet.BResult = True Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            lObjRet = lObjCrpReport.Export(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, lMemoryStream)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            If lObjRet.BResult = True Then
                lObjEmailMessage = New CEmailMessage
                lObjEmailMessage.From = ObjApp.CurrentUser.SmtpUserEmail
                lObjEmailMessage.To = lStrTo
                lObjEmailMessage.Subject = lStrSubject
                lObjEmailMessage.Body = lStrBody
                ' The .pdf suffix makes AddAttachment choose application/pdf for the exported
                ' stream.
                lObjEmailMessage.AddAttachment(lObjReport.GetExportFileName() & ".pdf", lMemoryStream)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' SendReport returns this CRet; when an earlier step fails, it returns that step's
                ' CRet instead.
                lObjRet = ObjApp.SendEmailMessage(lObjEmailMessage)
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If

        lObjCrpReport = Nothing
        SendReport = lObjRet
    End Function
    ''' <summary>
    ''' A new worker is created on each call. Progress reporting and cancellation must be switched
    ''' on, or ReportProgress and CancelAsync throw InvalidOperationException.
    ''' </summary>
    Public Sub SendAsync(ByVal lObjEmailTemplate As CEmailTemplate)
        ObjBackgroundWorker = New System.ComponentModel.BackgroundWorker
        ObjBackgroundWorker.WorkerReportsProgress = True
        ObjBackgroundWorker.WorkerSupportsCancellation = True

        ObjBackgroundWorker.RunWorkerAsync(lObjEmailTemplate)
    End Sub
    Public Sub StopAsync()
        ' Only requests cancellation. The loop checks it before each recipient, so a message
        ' already being sent still completes.
        ObjBackgroundWorker.CancelAsync()
    End Sub

    Private Sub ObjBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ObjBackgroundWorker.DoWork
        InProgressAsync = True
        ' e.Cancel is never set, so after a cancelled run RunWorkerCompleted can still read
        ' e.Result.
        e.Result = SendEmailTemplate(CType(e.Argument, CEmailTemplate))
    End Sub
    Private Sub ObjBackgroundWorker_ProgressChanged(ByVal sender As Object, e As ProgressChangedEventArgs) Handles ObjBackgroundWorker.ProgressChanged
        RaiseEvent AsyncProgress(CType(e.UserState, CAsyncState))
    End Sub
    Private Sub ObjBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ObjBackgroundWorker.RunWorkerCompleted
        InProgressAsync = False
        RaiseEvent AsyncCompleted(CType(e.Result, CRet))
    End Sub
    ''' <summary>
    ''' One SmtpClient serves all recipients, with host, port, credentials and SSL applied again for
    ''' each. The first failure stops the loop and returns a failed CRet, while messages already
    ''' sent stay sent. Cancellation and a full run both return the initial CRet.
    ''' </summary>
    Private Function SendEmailTemplate(ByVal lObjEmailTemplate As CEmailTemplate) As CRet
        Dim lObjRet As New CRet
        Dim lCrpAttachment As Attachment
        Dim lObjEmailAttachment As CEmailAttachment
        Dim lObjSmtpClient As New SmtpClient
        Dim lObjMailMessage As MailMessage = Nothing
        Dim lObjEmailRecipient As CEmailRecipient = Nothing
        Dim lObjAsyncState As New CAsyncState
        Dim lIntSentEmailsCount As Integer = 0

        For Each lObjEmailRecipient In lObjEmailTemplate.Recipients
            ' Test mode sends nothing. With a worker present, it only reports progress under a
            ' placeholder recipient name and waits two seconds per recipient.
            If lObjEmailTemplate.Test = True Then
                If Not IsNothing(ObjBackgroundWorker) Then
                    If ObjBackgroundWorker.CancellationPending Then
                        Exit For
                    End If
                    lObjAsyncState.CurrentEmailNumber = lIntSentEmailsCount + 1
                    lObjAsyncState.EmailCount = lObjEmailTemplate.Recipients.Count
                    lObjAsyncState.CurrentRecipient = "Test: Odbiorca " & lIntSentEmailsCount + 1
                    ' Division is done in floating point before CInt: the third of eight
                    ' recipients gives 37.5, which rounds to 38.
                    ObjBackgroundWorker.ReportProgress(CInt(lObjAsyncState.CurrentEmailNumber / lObjEmailTemplate.Recipients.Count * 100), lObjAsyncState)
                    Threading.Thread.Sleep(2000)
                    lIntSentEmailsCount = lIntSentEmailsCount + 1
                End If
            Else
                Try
                    If Not IsNothing(ObjBackgroundWorker) Then
                        If ObjBackgroundWorker.CancellationPending Then
                            Exit For
                        End If
                        lObjAsyncState.CurrentEmailNumber = lIntSentEmailsCount + 1
                        lObjAsyncState.EmailCount = lObjEmailTemplate.Recipients.Count
                        lObjAsyncState.CurrentRecipient = lObjEmailRecipient.AdresEmail
                        ObjBackgroundWorker.ReportProgress(CInt(lObjAsyncState.CurrentEmailNumber / lObjAsyncState.EmailCount * 100), lObjAsyncState)
                    End If

                    lObjMailMessage = New MailMessage(lObjEmailTemplate.From, lObjEmailRecipient.AdresEmail)
                    If lObjEmailTemplate.SmtpConfig.SmtpBCCEmail <> "" Then
                        lObjMailMessage.Bcc.Add(lObjEmailTemplate.SmtpConfig.SmtpBCCEmail)
                    End If
                    lObjMailMessage.Subject = lObjEmailTemplate.Subject
                    lObjMailMessage.Body = lObjEmailTemplate.Body
                    For Each lObjEmailAttachment In lObjEmailTemplate.Attachments
                        ' Each message opens its attachment files anew from their paths.
                        lCrpAttachment = New Attachment(lObjEmailAttachment.FilePath, lObjEmailAttachment.ContentType)
                        lCrpAttachment.Name = lObjEmailAttachment.FileName
                        lObjMailMessage.Attachments.Add(lCrpAttachment)
                    Next
                    lObjSmtpClient.Host = lObjEmailTemplate.SmtpConfig.SmtpHost
                    lObjSmtpClient.Port = lObjEmailTemplate.SmtpConfig.SmtpPort
                    If lObjEmailTemplate.SmtpConfig.SmtpAuthentication = CApp.YesNo.Yes Then
                        lObjSmtpClient.Credentials = New System.Net.NetworkCredential(lObjEmailTemplate.SmtpConfig.SmtpUserName, lObjEmailTemplate.SmtpConfig.SmtpPassword)
                    End If
                    If lObjEmailTemplate.SmtpConfig.SmtpSsl = CApp.YesNo.Yes Then
                        lObjSmtpClient.EnableSsl = True
                    End If
                    lObjSmtpClient.Send(lObjMailMessage)
                    lIntSentEmailsCount = lIntSentEmailsCount + 1
                Catch ex As Exception
                    Dim lStrMsg As String = ""
                    lStrMsg = ex.Message
                    If Not IsNothing(ex.InnerException) Then
                        lStrMsg = lStrMsg & vbCrLf & ex.InnerException.Message
                    End If
                    lObjRet = New CRet(False, lStrMsg)
                    Exit For
                Finally
                    If Not IsNothing(lObjMailMessage) Then
                        ' Disposing the message also disposes its attachments and releases the
                        ' files they opened.
                        lObjMailMessage.Dispose()
                        ' Cleared so that, if the next MailMessage cannot be built, the Finally
                        ' block does not dispose the previous message again.
                        lObjMailMessage = Nothing
                    End If
                End Try
            End If
        Next
        lObjSmtpClient.Dispose()

        SendEmailTemplate = lObjRet
    End Function
End Class
