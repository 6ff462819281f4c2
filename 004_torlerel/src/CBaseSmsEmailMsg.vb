' Sends an SMS text to one or more phone numbers through an email-to-SMS gateway, one email per
' number to the configured gateway address. The derived class builds each email's subject and
' body, which carry the number and the text. Send first checks the current user's SMTP settings
' and then splits the semicolon-separated number list. For each number it sets the shared
' NumerTelefonu field and raises Sending, and only then calls GetSubject and GetBody, so those
' overrides see the current number. SendEmail maps each email onto System.Net.Mail using the
' user's SMTP host, port, credentials and SSL flag.
Imports System.Net
Imports System.Net.Mail

Public MustInherit Class CBaseSmsEmailMsg
    Private mvarTrescSms As String = ""
    Private mvarToNumeryTelefonow As String = ""
    ''' <summary>
    ''' Rewritten for each number inside Send and read by the derived GetSubject and GetBody.
    ''' </summary>
    Protected NumerTelefonu As String = ""

    Public Event Sending(ByVal lIntPercent As Int16, ByVal lStrNumerTelefonu As String)

    Protected mvarSubject As String = ""
    Protected mvarBody As String = ""

    Friend MustOverride Function GetSubject() As String
    Friend MustOverride Function GetBody() As String


    Public Sub New()
    End Sub

    Public Sub New(ByVal lStrToNumeryTelefonow As String, ByVal lStrTrescSms As String)
        Me.New()
        mvarToNumeryTelefonow = lStrToNumeryTelefonow
        mvarTrescSms = lStrTrescSms
    End Sub

    Friend Property ToNumeryTelefonow() As String
        Get
            Return mvarToNumeryTelefonow
        End Get
        Set(ByVal Value As String)
            mvarToNumeryTelefonow = Value
        End Set
    End Property


    Friend Property TrescSms() As String
        Get
            Return mvarTrescSms
        End Get
        Set(ByVal Value As String)
            mvarTrescSms = Value
        End Set
    End Property


    ''' <summary>
    ''' Body encoding applied to every email; UTF-8 unless a derived class overrides it.
    ''' </summary>
    Friend Overridable ReadOnly Property Encoding As System.Text.Encoding
        Get
            Return System.Text.Encoding.UTF8
        End Get
    End Property


    Friend Function Send() As CRet
        Dim lRet As New CRet
        Dim lObjMessage As CEmailMessage = Nothing
        Dim lTbStr() As String = Nothing
        Dim i As Int32 = 0

        lRet = ObjApp.CurrentUser.SmtpCfgIsOk()
        If Not lRet.BResult Then
            Send = lRet
            Exit Function
        End If


        ' Numbers are split on semicolons and have all spaces removed. Split on an empty list
        ' still yields one empty entry, so one email goes out with an empty number.
        lTbStr = Split(ToNumeryTelefonow, ";")
        For i = lTbStr.GetLowerBound(0) To lTbStr.GetUpperBound(0)
            NumerTelefonu = Trim(lTbStr(i)).Replace(" ", "")

            ' Progress as the share of numbers reached, rounded by CShort: with three numbers it
            ' reports 33, 67 and 100.
            RaiseEvent Sending(CShort((i + 1) / (lTbStr.GetUpperBound(0) + 1) * 100), NumerTelefonu)

            lObjMessage = New CEmailMessage
            lObjMessage.From = ObjApp.CurrentUser.SmtpUserEmail
            lObjMessage.To = ObjApp.Config.EmailToSmsAdresBramki
            lObjMessage.Subject = GetSubject()
            lObjMessage.Body = GetBody()

            lRet = SendEmail(lObjMessage)
            ' The first failed email stops the loop and its failed result is returned; emails
            ' already sent for earlier numbers stay sent.
            If Not lRet.BResult Then
                Exit For
            End If
        Next

        Send = lRet
    End Function

    Private Function SendEmail(ByVal lObjEmailMessage As CEmailMessage) As CRet
        Dim lRet As New CRet
        Dim lObjSmtp As New SmtpClient
        Dim lObjNetworkCredential As NetworkCredential = Nothing
        Dim lObjMailMessage As MailMessage = Nothing

        Try

            lObjMailMessage = New MailMessage(lObjEmailMessage.From, lObjEmailMessage.To)

            lObjMailMessage.BodyEncoding = Encoding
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
            ' Any address or SMTP error becomes a failed CRet carrying the exception message
            ' instead of propagating.
            lRet = New CRet(False, ex.Message)
        Finally
            If lObjMailMessage IsNot Nothing Then
                lObjMailMessage.Dispose()
            End If
            lObjSmtp.Dispose()
        End Try

        SendEmail = lRet
    End Function


End Class
