' Gives CApp the current user held by the database object, finds a document register by role, and
' sends an email built from a format.
Imports System.Data.SqlClient

Partial Public Class CApp

#Region "Properties"

    Friend ReadOnly Property CurrentUser() As CUser
        Get
            CurrentUser = mvarDb.CurrentUser
        End Get
    End Property


#End Region

    Function RejestrDokumentowByRola(ByVal lRola As CRejestrDokumentow.eRole) As CRejestrDokumentow
        Dim lObjRejestrDokumentow As CRejestrDokumentow = Nothing
        Dim lSqlCmd As New CSqlCommand
        lSqlCmd.Command = "SELECT TOP(1) Id FROM tbRejestryDokumentow"
        lSqlCmd.WhereItems.Add("Rola = @Rola")
        lSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola", lRola))
        Using lDt As DataTable = Db.GetDataTable(lSqlCmd)
            If Not IsNothing(lDt) Then
                If lDt.Rows.Count > 0 Then
                    lObjRejestrDokumentow = New CRejestrDokumentow(Db)
                    ' Uses the first register with that role; when none exists the function
                    ' returns Nothing.
                    lObjRejestrDokumentow.Fill(lDt.Rows(0).Item("Id"))
                End If
            End If
        End Using
        Return lObjRejestrDokumentow
    End Function


    Friend Function SendEmailFromFormat(ByVal lObjFormat As CFormatEmail, Optional ByVal lObjDokument As CBaseDbObject = Nothing) As CRet
        Dim lObjEmailMessage As CEmailMessage
        ' The format builds the message, optionally from lObjDokument, and the CRet from
        ' SendEmailMessage is returned unchanged.
        lObjEmailMessage = lObjFormat.EmailMessageZDokumentu(lObjDokument)
        Return SendEmailMessage(lObjEmailMessage)
    End Function
End Class
