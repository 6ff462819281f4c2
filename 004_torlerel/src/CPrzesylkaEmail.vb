''' <summary>
''' Stores an e-mail message in tbPrzesylkiEmail, with its recipients in tbAdresaciPrzesylekEmail
''' and a collection of attachments, and sends it over SMTP. CPrzesylkaEmail holds the message
''' fields and owns two child collections. Each collection is created with the message as parent and
''' is read from the database on first access through its property. After an insert or update,
''' AfterUpdate saves the children once the message has an id. Before a delete, BeforeUpdate empties
''' and saves them. Send checks the current user's SMTP settings, builds a MailMessage through
''' CreateMailMessage, sends it, and then disposes the attachment streams and the client.
''' </summary>
Public NotInheritable Class CAdresaciPrzesylkiEmail : Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CPrzesylkaEmail)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPrzesylki"
        End Get
    End Property
    ''' <summary>
    ''' This is the same table that CAdresatPrzesylkiEmail uses for a single recipient row.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbAdresaciPrzesylekEmail"
    End Function

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb reuses the given message instead of loading
    ''' it again from IdPrzesylki.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjAdresatPrzesylkiEmail As New CAdresatPrzesylkiEmail(lObjParent)
        lObjAdresatPrzesylkiEmail.Fill(lIntId)
        Return lObjAdresatPrzesylkiEmail
    End Function

    ''' <summary>
    ''' Yields a recipient bound to the given parent, holding the defaults set by the parameterless
    ''' constructor.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjAdresatPrzesylkiEmail As New CAdresatPrzesylkiEmail(lObjParent)

        Return lObjAdresatPrzesylkiEmail
    End Function

End Class


''' <summary>
''' One recipient of a message: the address, an optional dictionary entry it came from, and the
''' header it goes into.
''' </summary>
Public NotInheritable Class CAdresatPrzesylkiEmail : Inherits CBaseDbObjectItem
    Public PozycjaSlownika As CPozycjaSlownika
    Public Email As String
    ''' <summary>
    ''' CreateMailMessage maps Do to To, Dw to CC and Udw to Bcc. The stored Typ values are 1, 2 and
    ''' 3, because Dw and Udw follow Do = 1.
    ''' </summary>
    Public Enum eTyp
        [Do] = 1
        Dw
        Udw
    End Enum
    Public Typ As eTyp
    ''' <summary>
    ''' Every other constructor chains here first, so a recipient always starts with the Do type, an
    ''' empty address and no dictionary entry.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        Me.PozycjaSlownika = Nothing
        Me.Email = ""
        Me.Typ = eTyp.Do
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    ''' <summary>
    ''' An id of zero or less leaves a blank new recipient; a positive id loads that row.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so FillObjectFromDb finds it set and skips loading the
    ''' message a second time.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbAdresaciPrzesylekEmail"
    End Function

    Public Overrides Function FriendName() As String
        Return "Adresat przesyłki E-mail"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPrzesylki")
        lTbFields.Add("IdPozycjiSlownika")
        lTbFields.Add("Email")
        lTbFields.Add("Typ")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Loaded without a parent, a recipient fetches its message by IdPrzesylki, because
        ' SetSqlParams later reads Parent.Id.
        If IsNothing(Parent) Then
            Parent = New CPrzesylkaEmail(Db)
            Parent.Fill(lObjRow.Item("IdPrzesylki"))
        End If
        ' A null IdPozycjiSlownika leaves PozycjaSlownika as Nothing, and SetSqlParams writes
        ' DBNull back for Nothing, so a missing link survives a load and save.
        If Not IsDBNull(lObjRow.Item("IdPozycjiSlownika")) Then
            PozycjaSlownika = New CPozycjaSlownika(Db)
            PozycjaSlownika.Fill(lObjRow.Item("IdPozycjiSlownika"))
        Else
            PozycjaSlownika = Nothing
        End If
        Me.Email = lObjRow.Item("Email")
        Me.Typ = lObjRow.Item("Typ")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            ' Only inserts and updates get these parameters; a delete relies on what the base
            ' class adds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must hold the message's current id. AfterUpdate reassigns the
                ' collection's parent after the message row is written, so new recipients get its
                ' fresh id.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPrzesylki", Parent.Id))
                If Not IsNothing(PozycjaSlownika) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", PozycjaSlownika.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Email", Me.Email))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Me.Typ))
        End Select
    End Sub

End Class


''' <summary>
''' A stored e-mail message. The creation date, subject, plain and HTML bodies, sent flag and date,
''' sender fields and folder are kept as columns, while recipients and attachments live in child
''' collections.
''' </summary>
Public NotInheritable Class CPrzesylkaEmail : Inherits CBaseDbObject
    Public Folder As CFolderPrzesylekEmail
    Public DataUtworzenia As Date
    Public Temat As String
    Public Tresc As String
    Public Wyslano As CApp.YesNo
    Public DataWyslania As Date
    Public NadawcaEmail As String
    Public NadawcaNazwa As String
    Public TrescHtml As String


    ''' <summary>
    ''' The collections are created here with Me as parent but stay unfilled until Adresaci or
    ''' Zalaczniki is first read.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        Me.Folder = Nothing
        Me.DataUtworzenia = Now
        Me.Temat = ""
        Me.Tresc = ""
        Me.Wyslano = CApp.YesNo.No
        ' DataWyslania starts at Now but is only persisted while Wyslano is Yes.
        Me.DataWyslania = Now
        Me.NadawcaEmail = ""
        Me.NadawcaNazwa = ""
        Me.TrescHtml = ""
        mvarAdresaci = New CAdresaciPrzesylkiEmail(Me)
        mvarZalaczniki = New CZalacznikiPrzesylkiEmail(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        mvarAdresaci = New CAdresaciPrzesylkiEmail(Me)
        mvarZalaczniki = New CZalacznikiPrzesylkiEmail(Me)
    End Sub
    ''' <summary>
    ''' An id of zero or less gives an empty new message; a positive id loads it.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPrzesylkiEmail"
    End Function

    Public Overrides Function FriendName() As String
        Return "Przesyłka E-mail"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdFolderu")
        lTbFields.Add("Adresaci")
        lTbFields.Add("DataUtworzenia")
        lTbFields.Add("Temat")
        lTbFields.Add("Tresc")
        lTbFields.Add("TrescHtml")
        lTbFields.Add("DataWyslania")
        lTbFields.Add("Wyslano")
        lTbFields.Add("Zalacznik")
        lTbFields.Add("NadawcaEmail")
        lTbFields.Add("NadawcaNazwa")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The folder is loaded from IdFolderu on every fill, as a new CFolderPrzesylekEmail
        ' object.
        Me.Folder = New CFolderPrzesylekEmail(Db)
        Me.Folder.Fill(lObjRow.Item("IdFolderu"))
        Me.DataUtworzenia = lObjRow.Item("DataUtworzenia")
        Me.Temat = lObjRow.Item("Temat")
        Me.Tresc = lObjRow.Item("Tresc")
        Me.TrescHtml = lObjRow.Item("TrescHtml")
        Me.Wyslano = lObjRow.Item("Wyslano")
        ' The send date is read only for a sent message; otherwise it becomes DateTime.MinValue.
        ' This mirrors SetSqlParams, which writes DBNull when Wyslano is No.
        If Me.Wyslano = CApp.YesNo.Yes Then
            Me.DataWyslania = lObjRow.Item("DataWyslania")
        Else
            Me.DataWyslania = DateTime.MinValue
        End If
        Me.NadawcaEmail = lObjRow.Item("NadawcaEmail")
        Me.NadawcaNazwa = lObjRow.Item("NadawcaNazwa")
        ' Fresh, unfilled collections replace the old ones, so the next access reloads recipients
        ' and attachments for the id just loaded and drops any unsaved items.
        mvarAdresaci = New CAdresaciPrzesylkiEmail(Me)

        mvarZalaczniki = New CZalacznikiPrzesylkiEmail(Me)

    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Folder must be assigned before an insert or update, since its Id is read here
                ' and the parameterless constructor leaves it Nothing.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdFolderu", Me.Folder.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataUtworzenia", Me.DataUtworzenia))
                ' The Adresaci column holds a summary cut to 300 characters. For example, 40
                ' addresses of 9 characters joined by semicolons give 399 characters, of which the
                ' first 300 are stored. Reading AdresaciAsString fills the recipient collection if
                ' needed.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Adresaci", Left(Me.AdresaciAsString, 300)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Temat", Me.Temat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tresc", Me.Tresc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TrescHtml", Me.TrescHtml))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Wyslano", Me.Wyslano))
                ' An unsent message stores a null send date, whatever DataWyslania holds.
                If Me.Wyslano = CApp.YesNo.Yes Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataWyslania", Me.DataWyslania))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataWyslania", DBNull.Value))
                End If
                ' The Zalacznik column is derived from the attachment count at save time, not set
                ' directly.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zalacznik", Me.Zalacznik))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NadawcaEmail", Me.NadawcaEmail))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NadawcaNazwa", Me.NadawcaNazwa))
        End Select
    End Sub

    ''' <summary>
    ''' Insert and update do nothing here. On delete, each collection is cleared and saved so its
    ''' child rows are handled before the message row. Attachments are skipped once recipients fail.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.Adresaci.Clear()
                    lRet = Me.Adresaci.Save
                End If
                If lRet.BResult Then
                    Me.Zalaczniki.Clear()
                    lRet = Me.Zalaczniki.Save
                End If
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' After an insert or update the message has its id, so the children are saved now. A
    ''' collection with neither items nor pending deletions is left alone, and attachments are
    ''' skipped if the recipients fail.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Adresaci.Count > 0 Or Adresaci.DeletedItems.Count > 0 Then
                        ' Reassigning Parent just before Save makes the children pick up the id
                        ' written by this save.
                        Adresaci.Parent = Me
                        lRet = Adresaci.Save()
                    End If
                End If
                If lRet.BResult Then
                    If Zalaczniki.Count > 0 Or Zalaczniki.DeletedItems.Count > 0 Then
                        Zalaczniki.Parent = Me
                        lRet = Zalaczniki.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' The attachment is only added in memory; it reaches the database on the message's next save
    ''' through AfterUpdate. The result is always a new CRet.
    ''' </summary>
    Public Function AddZalacznik(ByVal lStrFileName As String, ByVal lBinaryData() As Byte) As CRet
        Dim lRet As New CRet
        Dim lObjZalacznik As New CZalacznikPrzesylkiEmail
        lObjZalacznik.FileName = lStrFileName
        lObjZalacznik.BinaryData = lBinaryData
        Me.Zalaczniki.Add(lObjZalacznik)
        Return lRet
    End Function
    ''' <summary>
    ''' Reads the whole stream into one array sized by Length, from the stream's current position. A
    ''' read returning fewer bytes than Length, for example after the stream was partly consumed,
    ''' fails with "AddZalacznik". An empty stream gives an empty array, which is added. A length
    ''' beyond Int32 throws in CInt and is caught.
    ''' </summary>
    Public Function AddZalacznik(ByVal lStrFileName As String, ByVal lStream As System.IO.Stream) As CRet
        Dim lRet As New CRet
        Dim lObjZalacznik As New CZalacznikPrzesylkiEmail
        Dim lBinaryData() As Byte = Nothing
        Try
            ReDim Preserve lBinaryData(CInt(lStream.Length) - 1)
            If lStream.Read(lBinaryData, 0, CInt(lStream.Length)) = lStream.Length Then
                lObjZalacznik.FileName = lStrFileName
                lObjZalacznik.BinaryData = lBinaryData
                Me.Zalaczniki.Add(lObjZalacznik)
            Else
                lRet = New CRet(False, "AddZalacznik")
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' The address is stored as given; a malformed one only fails later, when CreateMailMessage
    ''' adds it to the MailMessage.
    ''' </summary>
    Public Function AddAdresat(ByVal lStrEmail As String, Optional ByVal lStrNazwa As String = "", Optional ByVal lTyp As CAdresatPrzesylkiEmail.eTyp = CAdresatPrzesylkiEmail.eTyp.Do) As CRet
        Dim lRet As New CRet
        Dim lObjAdresat As New CAdresatPrzesylkiEmail
        lObjAdresat.Typ = lTyp
        lObjAdresat.Email = lStrEmail
        lObjAdresat.Nazwa = lStrNazwa
        Me.Adresaci.Add(lObjAdresat)
        Return lRet
    End Function
    ''' <summary>
    ''' Adds the entry's main address if it is not empty, then each extra address whose Zgoda is
    ''' Yes, all with the same type and linked to the entry. For example, a main address plus two
    ''' extras with one agreed gives two recipients. Duplicates are not filtered.
    ''' </summary>
    Public Function AddAdresat(ByVal lObjPozycjaSlownika As CPozycjaSlownika, Optional ByVal lTyp As CAdresatPrzesylkiEmail.eTyp = CAdresatPrzesylkiEmail.eTyp.Do) As CRet
        Dim lRet As New CRet
        Dim lObjAdresat As CAdresatPrzesylkiEmail
        If lObjPozycjaSlownika.Email <> "" Then
            lObjAdresat = New CAdresatPrzesylkiEmail
            lObjAdresat.Typ = lTyp
            lObjAdresat.Email = lObjPozycjaSlownika.Email
            lObjAdresat.Nazwa = lObjPozycjaSlownika.Nazwa
            lObjAdresat.PozycjaSlownika = lObjPozycjaSlownika
            Me.Adresaci.Add(lObjAdresat)
        End If
        For Each lObj As CAdresEmailPozycjiSlownika In lObjPozycjaSlownika.AdresyEmail
            If lObj.Zgoda = CApp.YesNo.Yes Then
                lObjAdresat = New CAdresatPrzesylkiEmail
                lObjAdresat.Typ = lTyp
                lObjAdresat.Email = lObj.Email
                lObjAdresat.Nazwa = lObj.Nazwa
                lObjAdresat.PozycjaSlownika = lObjPozycjaSlownika
                Me.Adresaci.Add(lObjAdresat)
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' A failing SMTP configuration check is returned at once, before any message is built.
    ''' </summary>
    Friend Function Send(Optional lStrUdwUserEmail As String = "") As CRet
        Dim lRet As New CRet
        Dim lObjMailMessage As System.Net.Mail.MailMessage = Nothing
        Dim lObjSmtpClient As System.Net.Mail.SmtpClient = Nothing
        lRet = ObjApp.CurrentUser.SmtpCfgIsOk()
        If Not lRet.BResult Then
            Return lRet
        End If
        lRet = CreateMailMessage(lObjMailMessage, lStrUdwUserEmail)
        If lRet.BResult Then
            Try
                lObjSmtpClient = New System.Net.Mail.SmtpClient(ObjApp.CurrentUser.SmtpHost, ObjApp.CurrentUser.SmtpPort)
                lObjSmtpClient.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                ' The timeout is in milliseconds, so the send is given 60 seconds.
                lObjSmtpClient.Timeout = 60000
                ' Credentials are set only when the user's SMTP settings require authentication;
                ' otherwise the client keeps its defaults.
                If ObjApp.CurrentUser.SmtpAuthentication = CApp.YesNo.Yes Then
                    lObjSmtpClient.UseDefaultCredentials = False
                    lObjSmtpClient.Credentials = New System.Net.NetworkCredential(ObjApp.CurrentUser.SmtpUserName, ObjApp.CurrentUser.SmtpPassword)
                End If
                If ObjApp.CurrentUser.SmtpSsl = CApp.YesNo.Yes Then
                    lObjSmtpClient.EnableSsl = True
                End If
                lObjSmtpClient.Send(lObjMailMessage)
            Catch ex As Exception
                ' Both the outer and inner exception messages are returned, on separate lines,
                ' since SMTP failures often carry the useful detail in the inner one.
                Dim lStrMessage As String = ""
                lStrMessage = ex.Message
                If Not IsNothing(ex.InnerException) Then
                    lStrMessage &= vbCrLf & ex.InnerException.Message
                End If
                lRet = New CRet(False, lStrMessage)
            Finally
                ' Runs whether or not sending succeeded, and closes the MemoryStreams that
                ' CreateMailMessage opened for the attachments.
                For Each lObjAttachment As System.Net.Mail.Attachment In lObjMailMessage.Attachments
                    If Not IsNothing(lObjAttachment.ContentStream) Then
                        lObjAttachment.ContentStream.Dispose()
                    End If
                Next
                If Not IsNothing(lObjSmtpClient) Then
                    lObjSmtpClient.Dispose()
                End If
            End Try
        End If


        Return lRet
    End Function

    ''' <summary>
    ''' Always assigns a new MailMessage to the ByRef argument, even on failure. Any exception, such
    ''' as a malformed address, returns a failed CRet with its message instead of propagating.
    ''' </summary>
    Public Function CreateMailMessage(ByRef lObjMailMessage As System.Net.Mail.MailMessage, ByVal lStrUdwUserEmail As String) As CRet
        Dim lRet As New CRet
        lObjMailMessage = New System.Net.Mail.MailMessage
        Try
            ' The sender comes from the current user's SMTP settings, not from NadawcaEmail or
            ' NadawcaNazwa.
            Dim lObjMailAddressFrom As New System.Net.Mail.MailAddress(ObjApp.CurrentUser.SmtpUserEmail)
            lObjMailMessage.From = lObjMailAddressFrom
            For Each lObjAdresat As CAdresatPrzesylkiEmail In Me.Adresaci
                ' A recipient whose Typ matches none of the three values is not added to any
                ' header.
                If lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Do Then
                    lObjMailMessage.To.Add(lObjAdresat.Email)
                ElseIf lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Dw Then
                    lObjMailMessage.CC.Add(lObjAdresat.Email)
                ElseIf lObjAdresat.Typ = CAdresatPrzesylkiEmail.eTyp.Udw Then
                    lObjMailMessage.Bcc.Add(lObjAdresat.Email)
                End If
            Next
            ' A non-empty address gets a blind copy in addition to the stored recipients.
            If lStrUdwUserEmail <> "" Then
                lObjMailMessage.Bcc.Add(lStrUdwUserEmail)
            End If
            lObjMailMessage.Subject = Me.Temat
            lObjMailMessage.Body = Me.Tresc
            lObjMailMessage.BodyEncoding = System.Text.Encoding.UTF8
            ' The plain-text body is always set; the HTML version is added as an alternate view
            ' only when TrescHtml is not empty.
            If Me.TrescHtml <> "" Then
                Dim contentType1 As System.Net.Mime.ContentType = New System.Net.Mime.ContentType()

                'and an 'AlternateView' for HTML
                Dim contentType2 As System.Net.Mime.ContentType = New System.Net.Mime.ContentType("text/html; charset=UTF-8")
                Dim msgBodyHTML As System.Net.Mail.AlternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(Me.TrescHtml, contentType2)

                lObjMailMessage.AlternateViews.Add(msgBodyHTML)
            End If

            Dim lObjMemoryStream As System.IO.MemoryStream = Nothing

            Dim lObjAttachment As System.Net.Mail.Attachment
            ' Each attachment gets its own MemoryStream over its bytes. The streams stay open here
            ' because the message still has to be sent; Send disposes them afterwards.
            For Each lObj As CZalacznikPrzesylkiEmail In Me.Zalaczniki
                lObjMemoryStream = New System.IO.MemoryStream(lObj.BinaryData)
                lObjAttachment = New System.Net.Mail.Attachment(lObjMemoryStream, lObj.ContentType)
                lObjAttachment.Name = lObj.FileName
                lObjMailMessage.Attachments.Add(lObjAttachment)
            Next
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
            Return lRet
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Yes when at least one attachment exists; reading it fills the attachment collection if
    ''' needed.
    ''' </summary>
    Public ReadOnly Property Zalacznik() As CApp.YesNo
        Get
            If Me.Zalaczniki.Count > 0 Then
                Return CApp.YesNo.Yes
            Else
                Return CApp.YesNo.No
            End If
        End Get
    End Property

    ''' <summary>
    ''' Joins the addresses with semicolons and no trailing separator; for example, two recipients
    ''' a@x and b@y give "a@x;b@y". No recipients gives an empty string.
    ''' </summary>
    Public Function AdresaciAsString() As String
        Dim lStrTmp As String = ""
        For Each lObj As CAdresatPrzesylkiEmail In Me.Adresaci
            lStrTmp += IIf(lStrTmp <> "", ";", "") & lObj.Email
        Next
        Return lStrTmp
    End Function

    Private mvarAdresaci As CAdresaciPrzesylkiEmail
    ''' <summary>
    ''' The getter fills the collection from the database on first use. The setter makes this
    ''' message the parent of the assigned collection.
    ''' </summary>
    Public Property Adresaci() As CAdresaciPrzesylkiEmail
        Get
            If Not mvarAdresaci.Filled Then
                mvarAdresaci.FillCollection()
            End If
            Return mvarAdresaci
        End Get
        Set(ByVal Value As CAdresaciPrzesylkiEmail)
            mvarAdresaci = Value
            mvarAdresaci.Parent = Me
        End Set
    End Property

    Private mvarZalaczniki As CZalacznikiPrzesylkiEmail
    Public Property Zalaczniki() As CZalacznikiPrzesylkiEmail
        Get
            If Not mvarZalaczniki.Filled Then
                mvarZalaczniki.FillCollection()
            End If
            Return mvarZalaczniki
        End Get
        Set(ByVal Value As CZalacznikiPrzesylkiEmail)
            mvarZalaczniki = Value
            mvarZalaczniki.Parent = Me
        End Set
    End Property


End Class
