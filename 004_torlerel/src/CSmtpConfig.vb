''' <summary>
''' Holds SMTP sending settings and checks them in SmtpCfgIsOk. The checks run in order: sender
''' address present, sender address containing @, host present, and, only when authentication is
''' Yes, a non-blank user name and password. The first failed check returns a failed CRet with a
''' Polish message; otherwise a default CRet comes back. The port defaults to 25.
''' </summary>
Public Class CSmtpConfig

    Public SmtpUserEmail As String = ""
    Public SmtpUserName As String = ""
    Public SmtpPassword As String = ""
    Public SmtpHost As String = ""
    Public SmtpBCCEmail As String = ""
    Public SmtpPort As Integer = 25

    Public SmtpAuthentication As CApp.YesNo = CApp.YesNo.Yes
    Public SmtpAutoStopka As CApp.YesNo = CApp.YesNo.Yes
    Public SmtpSsl As CApp.YesNo = CApp.YesNo.No

    Friend Function SmtpCfgIsOk() As CRet
        Dim lRet As New CRet

        If Trim(SmtpUserEmail) = "" Then
            Return New CRet(False, "Brak adresu e-mail nadawcy (Ustawienia->Użytkownicy i uprawnienia:Edycja).")
        ElseIf InStr(SmtpUserEmail, "@") = 0 Then
            Return New CRet(False, "Błędny adres e-mail nadawcy (Ustawienia->Użytkownicy i uprawnienia:Edycja).")
        ElseIf Trim(SmtpHost) = "" Then
            Return New CRet(False, "Brak serwera poczty wychodzącej (SMTP) (Ustawienia->Użytkownicy i uprawnienia:Edycja).")
        ElseIf SmtpAuthentication = CApp.YesNo.Yes And (Trim(SmtpUserName) = "" Or Trim(SmtpPassword) = "") Then
            Return New CRet(False, "Brak nazwy użytkownika lub hasła dla autoryzacji SMTP (Ustawienia->Użytkownicy i uprawnienia:Edycja).")
        Else
            Return lRet
        End If

    End Function

End Class
