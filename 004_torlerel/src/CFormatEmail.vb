''' <summary>
''' The pattern of an e-mail sent for a document: recipient, subject and body, where subject and
''' body may hold &lt;%Property%&gt; placeholders that the document fills (CBaseDbObject.ReplaceVariables).
''' The message goes out from the current user's address (CApp.SendEmailFromFormat).
''' </summary>
Public Class CFormatEmail

    Public Adresat As String = ""
    Public Temat As String = ""
    Public Tresc As String = ""

    ''' <summary>
    ''' With no document the subject and body are taken as they stand.
    ''' </summary>
    Friend Function EmailMessageZDokumentu(ByVal lObjDokument As CBaseDbObject) As CEmailMessage
        If IsNothing(lObjDokument) Then
            Return New CEmailMessage(ObjApp.CurrentUser.SmtpUserEmail, Adresat, Temat, Tresc)
        End If
        Return New CEmailMessage(ObjApp.CurrentUser.SmtpUserEmail, Adresat,
                                 lObjDokument.ReplaceVariables(Temat), lObjDokument.ReplaceVariables(Tresc))
    End Function

End Class
