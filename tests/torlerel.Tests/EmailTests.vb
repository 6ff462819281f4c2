Imports System.IO
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Xunit

''' <summary>
''' The SMTP sink of this machine: Debian's python3-aiosmtpd on 127.0.0.1:2525, storing each message
''' in a Maildir. Started here unless one is listening already; that one's Maildir is then named by
''' TORLEREL_SMTP_MAILDIR.
''' </summary>
Public Class SmtpSinkFixture
    Implements IDisposable

    ''' <summary>
    ''' Both the sink process and every sender in these tests use this host and port, so a message
    ''' sent through them lands in MailDir.
    ''' </summary>
    Public Const Host As String = "127.0.0.1"
    Public Const Port As Integer = 2525
    ''' <summary>
    ''' MailDir holds the TORLEREL_SMTP_MAILDIR value when a sink was already listening, otherwise a
    ''' new folder under the temp path that this fixture owns and Dispose deletes.
    ''' </summary>
    Public ReadOnly MailDir As String
    ''' <summary>
    ''' This is set only when this fixture started the sink itself. Dispose treats Nothing here as a
    ''' sink owned by someone else and leaves both it and its Maildir alone.
    ''' </summary>
    Private ReadOnly mvarProcess As Process

    Public Sub New()
        ' Probing the port first reuses a sink that is already running, instead of starting a
        ' second process on a port that is taken.
        If Listening() Then
            MailDir = Environment.GetEnvironmentVariable("TORLEREL_SMTP_MAILDIR")
            Return
        End If
        ' The GUID makes each run's folder new and empty, so messages from earlier runs cannot
        ' match a tag.
        MailDir = Path.Combine(Path.GetTempPath(), "torlerel-smtp-" & Guid.NewGuid().ToString("N"))
        mvarProcess = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l " & Host & ":" & Port & " -c aiosmtpd.handlers.Mailbox " & MailDir) With {.UseShellExecute = False})
        ' This polls every 100 ms for up to 15 seconds until the port accepts connections. It
        ' stops early if python3 exits. The constructor never throws on timeout, so a sink that
        ' never came up shows only later as failed sends.
        Dim lDtEnd As Date = Now.AddSeconds(15)
        Do Until Listening() OrElse Now > lDtEnd OrElse mvarProcess.HasExited
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' A completed TCP connect counts as listening. Using closes the probe connection at once.
    ''' </summary>
    Private Shared Function Listening() As Boolean
        Try
            Using lObjClient As New TcpClient(Host, Port)
                Return True
            End Using
        Catch ex As SocketException
            ' Only a SocketException means not listening; any other exception propagates to the
            ' caller.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The stored messages whose text holds lStrTag, waiting until lIntCount of them arrived.
    ''' </summary>
    Public Function Messages(ByVal lStrTag As String, ByVal lIntCount As Integer) As String()
        ' Starting from an empty array means a missing folder yields zero messages rather than
        ' Nothing.
        Dim lArrMsg() As String = {}
        Dim lDtEnd As Date = Now.AddSeconds(15)
        Do
            ' In a Maildir, delivered messages go into the "new" subfolder, which may not exist
            ' before the first delivery.
            If Directory.Exists(Path.Combine(MailDir, "new")) Then
                ' Each poll rereads every stored file and keeps those holding the tag. Mail from
                ' other tests sharing the sink is ignored because their GUID tags differ.
                lArrMsg = Directory.GetFiles(Path.Combine(MailDir, "new")).Select(Function(lStr) File.ReadAllText(lStr)).Where(Function(lStr) lStr.Contains(lStrTag)).ToArray()
            End If
            ' This returns once at least lIntCount matches exist, or at the deadline with whatever
            ' was found. The result can therefore be shorter or longer than asked, and callers
            ' check its length themselves.
            If lArrMsg.Length >= lIntCount OrElse Now > lDtEnd Then Return lArrMsg
            Thread.Sleep(100)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A reused sink is neither killed nor has its Maildir removed.
        If mvarProcess Is Nothing Then Return
        If Not mvarProcess.HasExited Then mvarProcess.Kill()
        mvarProcess.WaitForExit(5000)
        ' The folder is deleted only after the wait for exit, so the sink is no longer writing
        ' into it.
        If Directory.Exists(MailDir) Then Directory.Delete(MailDir, True)
    End Sub

End Class

''' <summary>
''' E-mail through the program's own senders to the SMTP sink: a document sent to one recipient
''' (frmEmail, frmDokumentyCzynszowe: ObjApp.SendEmailMessage with the user's SMTP settings) and a
''' bulk mailing (FrmMain.EmailTemplateSendAsync: CSmtpTools.SendAsync with the template's
''' CSmtpConfig).
''' </summary>
<Collection("App")>
Public Class EmailTests
    Implements IClassFixture(Of SmtpSinkFixture), IDisposable

    Private Const FROM As String = "biuro@spoldzielnia.example"
    Private Const BCC As String = "archiwum@spoldzielnia.example"
    Private ReadOnly mvarSink As SmtpSinkFixture
    ''' <summary>
    ''' This captures the app before the constructor swaps in a fresh one, so Dispose can hand back
    ''' whatever the collection's other tests left there.
    ''' </summary>
    Private ReadOnly mvarObjApp As CApp = MdlMain.ObjApp
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own tag; it goes into the
    ''' subject and lets Messages pick out only this test's mail.
    ''' </summary>
    Private ReadOnly mvarStrTag As String = Guid.NewGuid().ToString("N")

    Public Sub New(ByVal lObjSink As SmtpSinkFixture)
        mvarSink = lObjSink
        ' A fresh CApp keeps the SMTP settings written onto CurrentUser from leaking into other
        ' tests.
        MdlMain.ObjApp = New CApp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.ObjApp = mvarObjApp
    End Sub

    ''' <summary>
    ''' The body of the message part whose content-type line is lStrContentType, decoded when the
    ''' sender wrote it in base64.
    ''' </summary>
    Private Shared Function Part(ByVal lStrMail As String, ByVal lStrContentType As String) As String
        ' Group h collects the header lines after the content-type line up to the first blank
        ' line, and group b collects the body lines up to the next blank line. Multiline lets ^
        ' match any line start, and IgnoreCase matches "Content-Type". Only the first part with
        ' that exact type is used.
        Dim lObjMatch As Match = Regex.Match(lStrMail, "^content-type: " & Regex.Escape(lStrContentType) & "\n(?<h>(?:.+\n)*)\n(?<b>(?:.+\n)*)", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        Assert.True(lObjMatch.Success, lStrContentType)
        ' Any mention of base64 in the part's headers counts as encoded; otherwise the body is
        ' returned as is, trailing line feeds included.
        If Not lObjMatch.Groups("h").Value.Contains("base64") Then Return lObjMatch.Groups("b").Value
        ' FromBase64String skips the line feeds between base64 lines. TrimStart drops a leading
        ' byte-order mark, so Equal and EndsWith compare only the text.
        Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(lObjMatch.Groups("b").Value)).TrimStart(ChrW(&HFEFF))
    End Function

    <Fact>
    Public Sub SendEmailMessage_DeliversToRecipientAndUsersBcc()
        ' These user settings point SendEmailMessage at the sink, with no authentication.
        With MdlMain.ObjApp.CurrentUser
            .SmtpHost = SmtpSinkFixture.Host
            .SmtpPort = SmtpSinkFixture.Port
            .SmtpUserEmail = FROM
            .SmtpAuthentication = CApp.YesNo.No
            .SmtpBCCEmail = BCC
            .SmtpStopka = "Zarzad"
        End With
        Dim lObjMessage As New CEmailMessage(FROM, "lokator@example.org", "Rozliczenie " & mvarStrTag, "W zalaczeniu rozliczenie.")
        lObjMessage.AddAttachment("rozliczenie.pdf", New MemoryStream(System.Text.Encoding.ASCII.GetBytes("%PDF-1.4 rozliczenie")))

        Dim lObjRet As CRet = MdlMain.ObjApp.SendEmailMessage(lObjMessage)

        Assert.True(lObjRet.BResult, lObjRet.Description)
        ' Assert.Single fails if the tag matched more than one stored message, such as a duplicate
        ' delivery.
        Dim lStrMail As String = Assert.Single(mvarSink.Messages(mvarStrTag, 1))
        Assert.Contains("Subject: Rozliczenie " & mvarStrTag, lStrMail)
        Assert.Contains("X-MailFrom: " & FROM, lStrMail)
        ' The sink writes the SMTP envelope into X-MailFrom and X-RcptTo. The Bcc address must
        ' appear there, after the recipient.
        Assert.Contains("X-RcptTo: lokator@example.org, " & BCC, lStrMail)
        ' The Bcc address travels only in the envelope; a "Bcc:" header line would reveal it to
        ' the recipient.
        Assert.DoesNotContain(vbLf & "Bcc:", lStrMail)
        Dim lStrBody As String = Part(lStrMail, "text/plain; charset=utf-8")
        Assert.Contains("W zalaczeniu rozliczenie.", lStrBody)
        Assert.Contains("Zarzad", lStrBody)
        ' The fixed closing sentence must come last, after the user's text and the "Zarzad"
        ' footer.
        Assert.EndsWith("Wiadomość wygenerowana przez oprogramowanie Pro Norsarix Księgowość SM/WM", lStrBody)
        Assert.Equal("%PDF-1.4 rozliczenie", Part(lStrMail, "application/pdf; name=rozliczenie.pdf"))
    End Sub

    <Fact>
    Public Sub SendAsync_DeliversTemplateToEachRecipientWithBcc()
        ' Putting the tag in the file name makes the attachment's name unique, and the
        ' content-type lookup below relies on that name.
        Dim lStrFile As String = Path.Combine(Path.GetTempPath(), mvarStrTag & ".txt")
        File.WriteAllText(lStrFile, "Porzadek obrad")
        Dim lObjCfg As New CSmtpConfig With {.SmtpHost = SmtpSinkFixture.Host, .SmtpPort = SmtpSinkFixture.Port, .SmtpUserEmail = FROM, .SmtpAuthentication = CApp.YesNo.No, .SmtpBCCEmail = BCC}
        Dim lObjTemplate As New CEmailTemplate(lObjCfg, FROM, "Zebranie " & mvarStrTag, "Zaproszenie na zebranie.")
        lObjTemplate.AddRecipient(New CEmailRecipient With {.AdresEmail = "a@example.org"})
        lObjTemplate.AddRecipient(New CEmailRecipient With {.AdresEmail = "b@example.org"})
        lObjTemplate.AddAttachment(lStrFile)
        Dim lObjSmtp As New CSmtpTools
        Dim lObjRet As CRet = Nothing
        Dim lObjDone As New ManualResetEventSlim
        ' The handler is attached before SendAsync, so a completion raised during the call is not
        ' missed. It stores the result, then releases the wait.
        AddHandler lObjSmtp.AsyncCompleted, Sub(lObjResult As CRet)
                                                lObjRet = lObjResult
                                                lObjDone.Set()
                                            End Sub

        lObjSmtp.SendAsync(lObjTemplate)

        Try
            ' The Finally deletes the temp attachment even when the 60-second wait fails.
            Assert.True(lObjDone.Wait(60000))
        Finally
            File.Delete(lStrFile)
        End Try
        Assert.True(lObjRet.BResult, lObjRet.Description)
        Dim lArrMail() As String = mvarSink.Messages(mvarStrTag, 2)
        Assert.Equal(2, lArrMail.Length)
        For Each lStrRcpt As String In {"a@example.org", "b@example.org"}
            ' Exactly one stored message must list this recipient followed by the Bcc address. A
            ' single message addressed to both recipients would fail this check.
            Dim lStrMail As String = Assert.Single(lArrMail, Function(lStr) lStr.Contains("X-RcptTo: " & lStrRcpt & ", " & BCC))
            Assert.Contains("Subject: Zebranie " & mvarStrTag, lStrMail)
            ' A .txt attachment arrives as application/octet-stream carrying its file name.
            Assert.Equal("Porzadek obrad", Part(lStrMail, "application/octet-stream; name=" & mvarStrTag & ".txt"))
        Next
    End Sub

End Class
