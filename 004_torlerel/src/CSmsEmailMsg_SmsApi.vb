''' <summary>
''' Gateway message format: the subject joins the configured gateway user name and EmailToSmsUserPwd
''' with "@". The body adds the number, a UTF-8 flag and the text to the configured parameters.
''' </summary>
Public Class CSmsEmailMsg_SmsApi
    Inherits CBaseSmsEmailMsg

    Friend Overrides Function GetSubject() As String
        Return ObjApp.Config.EmailToSmsUserName & "@" & ObjApp.Config.EmailToSmsUserPwd
    End Function

    Friend Overrides Function GetBody() As String
        Return ObjApp.Config.EmailToSmsParams & "&to=" & NumerTelefonu & "&encoding=utf-8&message=" & TrescSms
    End Function
End Class
