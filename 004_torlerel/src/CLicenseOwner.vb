' Holds the licence owner's details and licence limits, persists them as a database row, and moves
' them to and from a registration file made of three DataSet tables. SetSqlParams and
' FillObjectFromDb map the fields to and from a row, storing Haslo and a non-empty DokZewnUserPwd
' as Base64 of CSimpleCr output. GetRegDataSet builds the file's tables and SaveRegFile writes
' them as XML. IsRegDataSet checks an incoming DataSet's layout before RegFromDs merges and saves
' it or FillFromDsReg only loads it. IsRegistered checks Sygnatura against SignatureString and
' compares Wersja with the running product version.
Imports System.Data.SqlClient
Imports System.Xml

''' <summary>
''' One licence owner row with two child collections, Ewidencje and TerminalUsers. Both collections
''' load on first access, and the Insert, Update and Delete hooks save them together with the owner
''' row.
''' </summary>
Public Class CLicenseOwner
    Inherits CBaseDbObjectItem

    Public Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, ByRef lpVolumeSerialNumber As Long, ByRef lpMaximumComponentLength As Long, ByRef lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Long) As Long

    Private mvarInnerId As Integer = 1
    Private mvarNip As String = ""
    Private mvarUlica As String = ""
    Private mvarPoczta As String = ""
    Private mvarTelefon As String = ""
    Private mvarEmail As String = ""
    Private mvarIloscEwidencji As Integer = 1
    Private mvarIloscStanowisk As Integer = 1
    Private mvarNumerSeryjny As String = ""
    Private mvarHaslo As String = "admin"
    Private mvarSygnatura As String = ""
    Private mvarINetKod As String = ""
    Private mvarINetServiceName As String = ""
    Private mvarINetTimeout As Int16 = 0
    Private mvarDokZewn As CApp.YesNo = CApp.YesNo.No
    Private mvarDokZewnComputerName As String = ""
    Private mvarDokZewnInstanceName As String = ""
    Private mvarDokZewnDatabaseName As String = ""
    Private mvarDokZewnUserName As String = ""
    Private mvarDokZewnUserPwd As String = ""
    ''' <summary>
    ''' mvarDokZewnEnabled caches the connection test made by DokZewnEnabled, and mvarDokZewnChecked
    ''' records that the test has run. Nothing in this class resets either flag.
    ''' </summary>
    Private mvarDokZewnEnabled As Boolean = False
    Private mvarDokZewnChecked As Boolean = False
    Private mvarSmtpClient As CApp.YesNo = CApp.YesNo.No
    Private mvarSFKrs As CApp.YesNo = CApp.YesNo.No
    Private mvarWersja As String = ""
    'items
    Private mvarEwidencje As New CEwidencje(Me)
    ''' <summary>
    ''' Both collections are built with this instance as their parent. FillObjectFromDb and New(CDb)
    ''' build them again, so their next access loads them afresh.
    ''' </summary>
    Private mvarTerminalUsers As New CTerminalUsers(Me)

    ''' <summary>
    ''' Takes the database from ObjApp.MainConfig and puts a fixed demonstration name into Nazwa, so
    ''' an owner that was never loaded still shows a name.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarDb = Nothing
        mvarDb = ObjApp.MainConfig.Db
        Nazwa = "DEMONSTRACJA Sp. z o.o."
    End Sub
    ''' <summary>
    ''' Sets Db before rebuilding the collections, so the new collections are created after this
    ''' owner has the supplied database.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New()
        Db = lObjDb

        mvarEwidencje = New CEwidencje(Me)
        mvarTerminalUsers = New CTerminalUsers(Me)
    End Sub
    ''' <summary>
    ''' An Id of zero or less leaves the defaults from New() in place. Any larger Id loads that row
    ''' through Fill.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbLicenseOwner"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CLicenseOwner"
    End Function

    ''' <summary>
    ''' Every column added here has a matching @-prefixed parameter in SetSqlParams and a matching
    ''' read in FillObjectFromDb. A column added or renamed here needs changes in all three places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("InnerId")
        lTbFields.Add("Nip")
        lTbFields.Add("Ulica")
        lTbFields.Add("Poczta")
        lTbFields.Add("Telefon")
        lTbFields.Add("Email")
        lTbFields.Add("IloscEwidencji")
        lTbFields.Add("IloscStanowisk")
        lTbFields.Add("NumerSeryjny")
        lTbFields.Add("Haslo")
        lTbFields.Add("Sygnatura")
        lTbFields.Add("INetKod")
        lTbFields.Add("INetServiceName")
        lTbFields.Add("INetTimeout")
        lTbFields.Add("DokZewn")
        lTbFields.Add("DokZewnComputerName")
        lTbFields.Add("DokZewnInstanceName")
        lTbFields.Add("DokZewnDatabaseName")
        lTbFields.Add("DokZewnUserName")
        lTbFields.Add("DokZewnUserPwd")
        lTbFields.Add("Wersja")
        lTbFields.Add("SmtpClient")
        lTbFields.Add("SFKrs")
    End Sub
    ''' <summary>
    ''' Adds parameters only for Insert and Update. Delete and other command types get only what the
    ''' base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Dim lCrypter As New CSimpleCr

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@InnerId", mvarInnerId))
                lObjCmd.Parameters.Add(New SqlParameter("@Nip", mvarNip))
                lObjCmd.Parameters.Add(New SqlParameter("@Ulica", mvarUlica))
                lObjCmd.Parameters.Add(New SqlParameter("@Poczta", mvarPoczta))
                lObjCmd.Parameters.Add(New SqlParameter("@Telefon", mvarTelefon))
                lObjCmd.Parameters.Add(New SqlParameter("@Email", mvarEmail))
                lObjCmd.Parameters.Add(New SqlParameter("@IloscEwidencji", mvarIloscEwidencji))
                lObjCmd.Parameters.Add(New SqlParameter("@IloscStanowisk", mvarIloscStanowisk))
                lObjCmd.Parameters.Add(New SqlParameter("@NumerSeryjny", mvarNumerSeryjny))
                ' Haslo is never stored as plain text: it is passed through CSimpleCr.EnCrypt and
                ' then Base64-encoded. FillObjectFromDb reverses this in the opposite order.
                lObjCmd.Parameters.Add(New SqlParameter("@Haslo", Convert.ToBase64String(lCrypter.EnCrypt(mvarHaslo))))
                lObjCmd.Parameters.Add(New SqlParameter("@Sygnatura", mvarSygnatura))
                lObjCmd.Parameters.Add(New SqlParameter("@INetKod", mvarINetKod))
                lObjCmd.Parameters.Add(New SqlParameter("@INetServiceName", mvarINetServiceName))
                lObjCmd.Parameters.Add(New SqlParameter("@INetTimeout", mvarINetTimeout))
                lObjCmd.Parameters.Add(New SqlParameter("@DokZewn", mvarDokZewn))
                lObjCmd.Parameters.Add(New SqlParameter("@DokZewnComputerName", mvarDokZewnComputerName))
                lObjCmd.Parameters.Add(New SqlParameter("@DokZewnInstanceName", mvarDokZewnInstanceName))
                lObjCmd.Parameters.Add(New SqlParameter("@DokZewnDatabaseName", mvarDokZewnDatabaseName))
                lObjCmd.Parameters.Add(New SqlParameter("@DokZewnUserName", mvarDokZewnUserName))
                ' An empty DokZewnUserPwd is stored as an empty string, not encrypted. A non-empty
                ' one is stored the same way as Haslo.
                If (mvarDokZewnUserPwd = "") Then
                    lObjCmd.Parameters.Add(New SqlParameter("@DokZewnUserPwd", ""))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@DokZewnUserPwd", Convert.ToBase64String(lCrypter.EnCrypt(mvarDokZewnUserPwd))))
                End If

                lObjCmd.Parameters.Add(New SqlParameter("@Wersja", mvarWersja))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpClient", mvarSmtpClient))
                ' Reads the SFKrs property, which returns mvarSFKrs unchanged, so the value
                ' matches the other fields that are read straight from their backing fields.
                lObjCmd.Parameters.Add(New SqlParameter("@SFKrs", Me.SFKrs))
        End Select

    End Sub
    ''' <summary>
    ''' Assigns each column through an implicit conversion from Object, so a DBNull in any of these
    ''' columns makes the assignment throw. Haslo and DokZewnUserPwd are Base64-decoded and then
    ''' decrypted.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        Dim lCrypter As New CSimpleCr

        MyBase.FillObjectFromDb(lObjRow)

        mvarInnerId = lObjRow.Item("InnerId")
        mvarNip = lObjRow.Item("Nip")
        mvarUlica = lObjRow.Item("Ulica")
        mvarPoczta = lObjRow.Item("Poczta")
        mvarTelefon = lObjRow.Item("Telefon")
        mvarEmail = lObjRow.Item("Email")
        mvarIloscEwidencji = lObjRow.Item("IloscEwidencji")
        mvarIloscStanowisk = lObjRow.Item("IloscStanowisk")
        mvarNumerSeryjny = lObjRow.Item("NumerSeryjny")
        mvarHaslo = lCrypter.DeCrypt(Convert.FromBase64String(lObjRow.Item("Haslo")))
        mvarSygnatura = lObjRow.Item("Sygnatura")
        mvarINetKod = lObjRow.Item("INetKod")
        mvarINetServiceName = lObjRow.Item("INetServiceName")
        mvarINetTimeout = lObjRow.Item("INetTimeout")
        mvarDokZewn = lObjRow.Item("DokZewn")
        mvarDokZewnComputerName = lObjRow.Item("DokZewnComputerName")
        mvarDokZewnInstanceName = lObjRow.Item("DokZewnInstanceName")
        mvarDokZewnDatabaseName = lObjRow.Item("DokZewnDatabaseName")
        mvarDokZewnUserName = lObjRow.Item("DokZewnUserName")
        mvarDokZewnUserPwd = lCrypter.DeCrypt(Convert.FromBase64String(lObjRow.Item("DokZewnUserPwd")))
        mvarWersja = lObjRow.Item("Wersja")
        mvarSmtpClient = lObjRow.Item("SmtpClient")
        mvarSmtpClient = lObjRow.Item("SmtpClient")
        mvarSFKrs = lObjRow.Item("SFKrs")

        ' Building the collections again drops any items loaded for a previous row, so Ewidencje
        ' and TerminalUsers load this row's children on their next access.
        mvarEwidencje = New CEwidencje(Me)
        mvarTerminalUsers = New CTerminalUsers(Me)
    End Sub
    ''' <summary>
    ''' Runs only for Delete. It clears and saves Ewidencje and then TerminalUsers, so the child
    ''' rows are removed before the owner row. The second step runs only if the first left
    ''' lResult.BResult true.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lResult As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If (lResult.BResult) Then
                    Me.Ewidencje.Clear()
                    lResult = Me.Ewidencje.Save
                End If

                If (lResult.BResult) Then
                    Me.TerminalUsers.Clear()
                    lResult = Me.TerminalUsers.Save
                End If
        End Select

        Return (lResult)
    End Function
    ''' <summary>
    ''' After an Insert or Update, saves each collection only when it holds items or has deletions
    ''' pending. An unchanged, empty collection therefore causes no save call. TerminalUsers is
    ''' saved only if the Ewidencje step succeeded.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lResult As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If (lResult.BResult) Then
                    ' Parent is set back to this instance before Save, so the child rows are
                    ' written against this owner.
                    If (Me.Ewidencje.Count > 0) Or (Me.Ewidencje.DeletedItems.Count > 0) Then
                        Me.Ewidencje.Parent = Me
                        lResult = Me.Ewidencje.Save()
                    End If
                End If

                If (lResult.BResult) Then
                    If (Me.TerminalUsers.Count > 0) Or (Me.TerminalUsers.DeletedItems.Count > 0) Then
                        Me.TerminalUsers.Parent = Me
                        lResult = Me.TerminalUsers.Save()
                    End If
                End If
        End Select

        Return (lResult)

    End Function

    ''' <summary>
    ''' Returns the Ewidencje entries keyed by Symbol, in the order the collection lists them.
    ''' Reading Me.Ewidencje loads the collection if it is not filled yet.
    ''' </summary>
    Public Function EwidencjeAsCCollection() As CCollection
        Dim lCollection As New CCollection
        Dim lObjEwid As CEwidencja

        For Each lObjEwid In Me.Ewidencje
            lCollection.Add(lObjEwid.Symbol, lObjEwid)
        Next

        Return lCollection

    End Function

    ''' <summary>
    ''' Uses And, not AndAlso, so IsRegistered runs on every call, reading the key file and checking
    ''' the signature even when SFKrs is No. The result is true only when both parts hold.
    ''' </summary>
    Public ReadOnly Property IsSFKrs As Boolean
        Get
            Return (Me.IsRegistered.BResult And (Me.mvarSFKrs = CApp.YesNo.Yes))
        End Get
    End Property

    Public Property SFKrs() As CApp.YesNo
        Get
            SFKrs = mvarSFKrs
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarSFKrs = Value
        End Set

    End Property

    ''' <summary>
    ''' Checks two things in order. First, CCrManager, built over user.key in the startup folder,
    ''' must accept Sygnatura for SignatureString. Second, Wersja must be non-empty and equal to the
    ''' start of ProductVersion of the same length. A failure in either step returns False with a
    ''' Polish message.
    ''' </summary>
    Friend Function IsRegistered() As CRet
        Dim lIsRegistered As Boolean = False
        Dim lResult As New CRet()
        Dim lCrManager As New CCrManager(Application.StartupPath & "\user.key")
        lIsRegistered = lCrManager.SignatureVerify(Me.SignatureString, Me.Sygnatura)
        lResult = New CRet(lIsRegistered)
        If (lResult.BResult) Then
            If ((Me.Wersja <> Left(Application.ProductVersion, Len(Me.Wersja))) Or Me.Wersja = "") Then
                lResult = New CRet(False, "Plik licencyjny dotyczy innej wersji programu!")
            End If
        Else
            lResult = New CRet(False, "Błędna sygnatura licencji!")
        End If

        Return (lResult)
    End Function

    ''' <summary>
    ''' Builds the text the signature covers by joining ProductName, Nazwa, Ulica, Poczta and
    ''' Wersja, with IloscStanowisk, DokZewn and SmtpClient each formatted as five digits. For
    ''' example, 3 stations becomes "00003". Changing any of these fields makes an existing
    ''' Sygnatura fail.
    ''' </summary>
    Friend Function SignatureString() As String
        ' Only a numeric Wersja whose first two characters are below 15, such as "14", uses the
        ' form without SFKrs. A value such as "15.1.2", which IsNumeric rejects, and an empty
        ' Wersja both fall to the Else branch, which appends SFKrs.
        If (IsNumeric(Me.Wersja) AndAlso CInt(Left(Me.Wersja, 2)) < 15) Then
            Return (Application.ProductName & _
                    Me.Nazwa & _
                    Me.Ulica & _
                    Me.Poczta & _
                    Format(Me.IloscStanowisk, "00000") & _
                    Format(CInt(Me.DokZewn), "00000") & _
                    Me.Wersja & _
                    Format(CInt(Me.SmtpClient), "00000"))
        Else
            Return (Application.ProductName & _
                    Me.Nazwa & _
                    Me.Ulica & _
                    Me.Poczta & _
                    Format(Me.IloscStanowisk, "00000") & _
                    Format(CInt(Me.DokZewn), "00000") & _
                    Me.Wersja & _
                    Format(CInt(Me.SmtpClient), "00000") & _
                    Format(CInt(Me.SFKrs), "00000"))
        End If
    End Function

    ''' <summary>
    ''' Writes the GetRegDataSet tables to the named file as UTF-16 XML. Any exception is turned
    ''' into a failed CRet whose message includes the exception text. The DataSet is disposed in
    ''' every case.
    ''' </summary>
    Friend Function SaveRegFile(ByVal lStrFileName As String) As CRet
        Dim lResult As New CRet
        Dim lObjDs As System.Data.DataSet = Nothing
        Dim lXmlWriterSettings As New XmlWriterSettings
        Dim lXmlWriter As XmlWriter

        Try
            lObjDs = Me.GetRegDataSet
            lXmlWriterSettings.Encoding = System.Text.Encoding.Unicode
            lXmlWriter = XmlWriter.Create(lStrFileName, lXmlWriterSettings)
            ' WriteSchema embeds the column definitions, so a reader gets the typed tables back
            ' and IsRegDataSet can find the columns even in tables with no rows.
            lObjDs.WriteXml(lXmlWriter, XmlWriteMode.WriteSchema)
            lXmlWriter.Close()
        Catch ex As Exception
            lResult = New CRet(False, "Nie można utworzyć pliku." & vbNewLine & ex.Message)
        Finally
            If lObjDs IsNot Nothing Then
                lObjDs.Dispose()
            End If
            lObjDs = Nothing
        End Try

        Return lResult

    End Function

    ''' <summary>
    ''' Fills the tables from CreateRegDataSet with one owner row, then one row per Ewidencje entry
    ''' and one per TerminalUsers entry. Each child row takes this owner's Id as IdLicenseOwner.
    ''' Telefon and Email are written, but Haslo and the DokZewn connection fields are not.
    ''' </summary>
    Friend Function GetRegDataSet() As DataSet

        Dim lObjDs As DataSet = Me.CreateRegDataSet
        Dim lObjRow As DataRow = lObjDs.Tables("tbLicenseOwner").NewRow
        Dim lObjEwid As CEwidencja
        Dim lObjTerm As CTerminalUser

        lObjRow.Item("Id") = Me.Id
        lObjRow.Item("Nazwa") = Me.Nazwa
        lObjRow.Item("Nip") = Me.Nip
        lObjRow.Item("Ulica") = Me.Ulica
        lObjRow.Item("Poczta") = Me.Poczta
        lObjRow.Item("Telefon") = Me.Telefon
        lObjRow.Item("Email") = Me.Email
        lObjRow.Item("IloscEwidencji") = Me.IloscEwidencji
        lObjRow.Item("IloscStanowisk") = Me.IloscStanowisk
        lObjRow.Item("Sygnatura") = Me.Sygnatura
        lObjRow.Item("DokZewn") = Me.DokZewn
        lObjRow.Item("Wersja") = Me.Wersja
        lObjRow.Item("SmtpClient") = Me.SmtpClient
        ' Uses the same test on Wersja as CreateRegDataSet, so SFKrs is written only when that
        ' column exists. The two conditions must stay equal, or the assignment throws. An empty or
        ' non-numeric start of Wersja makes CInt throw, and SaveRegFile reports that as a failure.
        If (CInt(Left(Me.Wersja, 2)) >= 15) Then
            lObjRow.Item("SFKrs") = Me.SFKrs
        End If

        lObjDs.Tables("tbLicenseOwner").Rows.Add(lObjRow)

        For Each lObjEwid In Me.Ewidencje
            lObjRow = Nothing
            lObjRow = lObjDs.Tables("tbEwidencje").NewRow

            lObjRow.Item("Id") = lObjEwid.Id
            lObjRow.Item("IdLicenseOwner") = Me.Id
            lObjRow.Item("Symbol") = lObjEwid.Symbol
            lObjRow.Item("MaxCount") = lObjEwid.MaxCount
            lObjRow.Item("Sygnatura") = lObjEwid.Sygnatura

            lObjDs.Tables("tbEwidencje").Rows.Add(lObjRow)
        Next

        For Each lObjTerm In Me.TerminalUsers
            lObjRow = Nothing
            lObjRow = lObjDs.Tables("tbTerminalUsers").NewRow

            lObjRow.Item("Id") = lObjTerm.Id
            lObjRow.Item("IdLicenseOwner") = Me.Id
            lObjRow.Item("Nazwa") = lObjTerm.Nazwa
            lObjRow.Item("Sygnatura") = lObjTerm.Sygnatura

            lObjDs.Tables("tbTerminalUsers").Rows.Add(lObjRow)
        Next

        Return lObjDs

    End Function

    ''' <summary>
    ''' Defines the registration layout: a DataSet named LicenseOwner with tables tbLicenseOwner,
    ''' tbEwidencje and tbTerminalUsers. IsRegDataSet checks the column names used here.
    ''' </summary>
    Private Function CreateRegDataSet() As System.Data.DataSet
        Dim lObjDtTbLicenseOwner As New DataTable("tbLicenseOwner")
        Dim lObjDtTbEwidencje As New DataTable("tbEwidencje")
        Dim lObjDtTbTerminalUsers As New DataTable("tbTerminalUsers")
        Dim lObjDs As New DataSet("LicenseOwner")

        lObjDtTbLicenseOwner.Columns.Add("Id", GetType(Integer))
        lObjDtTbLicenseOwner.Columns.Add("Nazwa", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("Nip", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("Ulica", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("Poczta", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("Telefon", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("Email", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("IloscEwidencji", GetType(Integer))
        lObjDtTbLicenseOwner.Columns.Add("IloscStanowisk", GetType(Integer))
        lObjDtTbLicenseOwner.Columns.Add("Sygnatura", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("DokZewn", GetType(Integer))
        lObjDtTbLicenseOwner.Columns.Add("Wersja", GetType(String))
        lObjDtTbLicenseOwner.Columns.Add("SmtpClient", GetType(Integer))
        ' The SFKrs column exists only when the first two characters of Wersja read as 15 or more.
        ' For example, "15.0" adds it and "14.3" leaves it out.
        If (CInt(Left(Me.Wersja, 2)) >= 15) Then
            lObjDtTbLicenseOwner.Columns.Add("SFKrs", GetType(Integer))
        End If


        lObjDtTbEwidencje.Columns.Add("Id", GetType(Integer))
        lObjDtTbEwidencje.Columns.Add("IdLicenseOwner", GetType(Integer))
        lObjDtTbEwidencje.Columns.Add("Symbol", GetType(String))
        lObjDtTbEwidencje.Columns.Add("MaxCount", GetType(Integer))
        lObjDtTbEwidencje.Columns.Add("Sygnatura", GetType(String))

        lObjDtTbTerminalUsers.Columns.Add("Id", GetType(Integer))
        lObjDtTbTerminalUsers.Columns.Add("IdLicenseOwner", GetType(Integer))
        lObjDtTbTerminalUsers.Columns.Add("Nazwa", GetType(String))
        lObjDtTbTerminalUsers.Columns.Add("Sygnatura", GetType(String))

        lObjDs.Tables.Add(lObjDtTbLicenseOwner)
        lObjDs.Tables.Add(lObjDtTbEwidencje)
        lObjDs.Tables.Add(lObjDtTbTerminalUsers)

        Return lObjDs
    End Function

    ''' <summary>
    ''' Returns False for Nothing, for a missing table or column, or for a tbLicenseOwner table that
    ''' does not hold exactly one row. Each table is confirmed with ExistTable before ExistColumn
    ''' reads it, because ExistColumn indexes the table by name directly.
    ''' </summary>
    Friend Function IsRegDataSet(ByVal lObjDs As System.Data.DataSet) As Boolean
        Dim lIsOK As Boolean = True

        If (IsNothing(lObjDs)) Then
            Return False
        End If

        If (Not Me.ExistTable(lObjDs, "tbLicenseOwner")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Id")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Nazwa")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Nip")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Ulica")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Poczta")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Telefon")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Email")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "IloscEwidencji")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "IloscStanowisk")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Sygnatura")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "DokZewn")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "Wersja")) Then
            Return False
        ElseIf (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "SmtpClient")) Then
            Return False
        Else
            ' Whether SFKrs is required depends on the running ProductVersion, not on the Wersja
            ' inside the file. Under version 15 or later, a file made without SFKrs is rejected.
            If (CInt(Left(Application.ProductVersion, 2)) >= 15) Then
                If (Not Me.ExistColumn(lObjDs, "tbLicenseOwner", "SFKrs")) Then
                    Return False
                End If
            End If

            'tbEwidencje
            If (Not Me.ExistTable(lObjDs, "tbEwidencje")) Then
                Return False
            ElseIf (Not Me.ExistColumn(lObjDs, "tbEwidencje", "Id")) Then
                Return False
            ElseIf (Not Me.ExistColumn(lObjDs, "tbEwidencje", "IdLicenseOwner")) Then
                Return False
            ElseIf (Not Me.ExistColumn(lObjDs, "tbEwidencje", "Symbol")) Then
                Return False
            ElseIf (Not Me.ExistColumn(lObjDs, "tbEwidencje", "MaxCount")) Then
                Return False
            ElseIf (Not Me.ExistColumn(lObjDs, "tbEwidencje", "Sygnatura")) Then
                Return False
            Else
                ' tbTerminalUsers is required only when the running version is 14 or later. For
                ' earlier versions the table may be absent.
                If (CInt(Left(Application.ProductVersion, 2)) >= 14) Then
                    'tbTerminalUsers
                    If (Not Me.ExistTable(lObjDs, "tbTerminalUsers")) Then
                        Return False
                    ElseIf (Not Me.ExistColumn(lObjDs, "tbTerminalUsers", "Id")) Then
                        Return False
                    ElseIf (Not Me.ExistColumn(lObjDs, "tbTerminalUsers", "IdLicenseOwner")) Then
                        Return False
                    ElseIf (Not Me.ExistColumn(lObjDs, "tbTerminalUsers", "Nazwa")) Then
                        Return False
                    ElseIf (Not Me.ExistColumn(lObjDs, "tbTerminalUsers", "Sygnatura")) Then
                        Return False
                    End If
                End If
                ' The single-row check comes last because RegFromDs and FillFromDsReg read only
                ' Rows(0) of tbLicenseOwner.
                If Not (lObjDs.Tables("tbLicenseOwner").Rows.Count = 1) Then
                    Return False
                End If
            End If

        End If

        Return lIsOK

    End Function

    ''' <summary>
    ''' Copies the owner fields from the file and merges the Ewidencje entries by Symbol. It then
    ''' replaces TerminalUsers and saves everything through Save. Telefon and Email are not taken
    ''' from the file. Any exception returns a general registration error without the exception
    ''' text.
    ''' </summary>
    Friend Function RegFromDs(ByVal lObjDs As System.Data.DataSet) As CRet
        Dim lRet As New CRet
        Dim lObjRow As DataRow
        Dim lObjEwid As CEwidencja
        Dim lObjTerm As CTerminalUser
        Dim lIsFound As Boolean = False

        Try
            '' uaktualnienie repozytorium
            Me.Nazwa = lObjDs.Tables("tbLicenseOwner").Rows(0)("Nazwa")
            Me.Nip = lObjDs.Tables("tbLicenseOwner").Rows(0)("Nip")

            Me.Ulica = lObjDs.Tables("tbLicenseOwner").Rows(0)("Ulica")
            Me.Poczta = lObjDs.Tables("tbLicenseOwner").Rows(0)("Poczta")
            Me.IloscEwidencji = lObjDs.Tables("tbLicenseOwner").Rows(0)("IloscEwidencji")
            Me.Sygnatura = lObjDs.Tables("tbLicenseOwner").Rows(0)("Sygnatura")
            ' The optional columns are looked up first, because Columns(name) returns Nothing for
            ' a column the file does not have. The current value is then kept instead of the read
            ' throwing.
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("IloscStanowisk"))) Then
                Me.IloscStanowisk = lObjDs.Tables("tbLicenseOwner").Rows(0)("IloscStanowisk")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("DokZewn"))) Then
                Me.DokZewn = lObjDs.Tables("tbLicenseOwner").Rows(0)("DokZewn")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("Wersja"))) Then
                Me.Wersja = lObjDs.Tables("tbLicenseOwner").Rows(0)("Wersja")
            End If

            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("SmtpClient"))) Then
                Me.SmtpClient = lObjDs.Tables("tbLicenseOwner").Rows(0)("SmtpClient")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("SFKrs"))) Then
                Me.mvarSFKrs = lObjDs.Tables("tbLicenseOwner").Rows(0)("SFKrs")
            End If


            ' For each file row, every entry in Ewidencje with the same Symbol gets the row's
            ' MaxCount and Sygnatura. A row with no match becomes a new entry whose Nazwa is set
            ' to its Symbol. Entries missing from the file stay in the collection unchanged.
            For Each lObjRow In lObjDs.Tables("tbEwidencje").Rows
                lIsFound = False
                For Each lObjEwid In Me.Ewidencje
                    If (lObjRow("Symbol") = lObjEwid.Symbol) Then
                        lObjEwid.MaxCount = lObjRow("MaxCount")
                        lObjEwid.Sygnatura = lObjRow("Sygnatura")
                        lIsFound = True
                    End If
                Next
                If Not (lIsFound) Then
                    lObjEwid = New CEwidencja()
                    lObjEwid.Nazwa = lObjRow("Symbol")
                    lObjEwid.Symbol = lObjRow("Symbol")
                    lObjEwid.Sygnatura = lObjRow("Sygnatura")
                    lObjEwid.MaxCount = lObjRow("MaxCount")
                    Me.Ewidencje.Add(lObjEwid)
                End If
            Next

            ' TerminalUsers is cleared even when the running version is below 14, so on such
            ' versions the saved owner ends up with no terminal users.
            Me.TerminalUsers.Clear()
            If (CInt(Left(Application.ProductVersion, 2)) >= 14) Then
                For Each lObjRow In lObjDs.Tables("tbTerminalUsers").Rows
                    lObjTerm = New CTerminalUser()
                    lObjTerm.Nazwa = lObjRow("Nazwa")
                    lObjTerm.Sygnatura = lObjRow("Sygnatura")
                    Me.TerminalUsers.Add(lObjTerm)
                Next
            End If

            ' Save runs the hooks shown above. AfterUpdate then writes both collections because
            ' their contents or pending deletions are non-empty after the merge.
            lRet = Me.Save
        Catch ex As Exception
            lRet = New CRet(False, "Błąd rejestracji.")
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Loads the file's data into this object without saving, and unlike RegFromDs it also copies
    ''' Telefon and Email. Ewidencje is fully replaced rather than merged. An exception returns its
    ''' message in a failed CRet, and any fields already assigned keep their new values.
    ''' </summary>
    Friend Function FillFromDsReg(ByVal lObjDs As DataSet) As CRet
        Dim lRet As New CRet
        Dim lObjRow As DataRow
        Dim lObjEwid As CEwidencja
        Dim lObjTerm As CTerminalUser

        Try
            '' uaktualnienie repozytorium
            Me.Nazwa = lObjDs.Tables("tbLicenseOwner").Rows(0)("Nazwa")
            Me.Nip = lObjDs.Tables("tbLicenseOwner").Rows(0)("Nip")

            Me.Ulica = lObjDs.Tables("tbLicenseOwner").Rows(0)("Ulica")
            Me.Poczta = lObjDs.Tables("tbLicenseOwner").Rows(0)("Poczta")
            Me.Telefon = lObjDs.Tables("tbLicenseOwner").Rows(0)("Telefon")
            Me.Email = lObjDs.Tables("tbLicenseOwner").Rows(0)("Email")
            Me.IloscEwidencji = lObjDs.Tables("tbLicenseOwner").Rows(0)("IloscEwidencji")
            Me.Sygnatura = lObjDs.Tables("tbLicenseOwner").Rows(0)("Sygnatura")
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("IloscStanowisk"))) Then
                Me.IloscStanowisk = lObjDs.Tables("tbLicenseOwner").Rows(0)("IloscStanowisk")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("DokZewn"))) Then
                Me.DokZewn = lObjDs.Tables("tbLicenseOwner").Rows(0)("DokZewn")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("Wersja"))) Then
                Me.Wersja = lObjDs.Tables("tbLicenseOwner").Rows(0)("Wersja")
            End If

            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("SmtpClient"))) Then
                Me.SmtpClient = lObjDs.Tables("tbLicenseOwner").Rows(0)("SmtpClient")
            End If
            If Not (IsNothing(lObjDs.Tables("tbLicenseOwner").Columns("SFKrs"))) Then
                Me.mvarSFKrs = lObjDs.Tables("tbLicenseOwner").Rows(0)("SFKrs")
            End If

            ' Entries are rebuilt from Symbol, MaxCount and Sygnatura only, so their Nazwa is not
            ' set here, unlike new entries in RegFromDs.
            Me.Ewidencje.Clear()
            For Each lObjRow In lObjDs.Tables("tbEwidencje").Rows
                lObjEwid = New CEwidencja()
                lObjEwid.Symbol = lObjRow("Symbol")
                lObjEwid.MaxCount = lObjRow("MaxCount")
                lObjEwid.Sygnatura = lObjRow("Sygnatura")
                Me.Ewidencje.Add(lObjEwid)
            Next

            Me.TerminalUsers.Clear()
            ' Tables(name) returns Nothing for an absent table, so a file without tbTerminalUsers
            ' leaves the collection empty instead of throwing.
            If Not (IsNothing(lObjDs.Tables("tbTerminalUsers"))) Then
                For Each lObjRow In lObjDs.Tables("tbTerminalUsers").Rows
                    lObjTerm = New CTerminalUser()
                    lObjTerm.Nazwa = lObjRow("Nazwa")
                    lObjTerm.Sygnatura = lObjRow("Sygnatura")
                    Me.TerminalUsers.Add(lObjTerm)
                Next
            End If
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Compares table names with the = operator on strings and returns on the first match. An empty
    ''' DataSet returns False.
    ''' </summary>
    Private Function ExistTable(ByVal lObjDs As DataSet, ByVal lStrName As String) As Boolean
        Dim lObjDt As DataTable
        For Each lObjDt In lObjDs.Tables
            If (lObjDt.TableName = lStrName) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Looks the table up by name without checking it. Callers must confirm the table with
    ''' ExistTable first.
    ''' </summary>
    Private Function ExistColumn(ByVal lObjDs As DataSet, ByVal lStrTableName As String, ByVal lStrName As String) As Boolean
        Dim lObjDc As DataColumn
        For Each lObjDc In lObjDs.Tables(lStrTableName).Columns
            If (lObjDc.ColumnName = lStrName) Then
                Return True
            End If
        Next
        Return False
    End Function

    Friend Property Nip() As String
        Get
            Nip = mvarNip
        End Get
        Set(ByVal Value As String)
            mvarNip = Value
        End Set
    End Property

    Friend Property Ulica() As String
        Get
            Ulica = mvarUlica
        End Get
        Set(ByVal Value As String)
            mvarUlica = Value
        End Set
    End Property

    Friend Property Poczta() As String
        Get
            Poczta = mvarPoczta
        End Get
        Set(ByVal Value As String)
            mvarPoczta = Value
        End Set
    End Property

    Friend Property Telefon() As String
        Get
            Telefon = mvarTelefon
        End Get
        Set(ByVal Value As String)
            mvarTelefon = Value
        End Set
    End Property

    Friend Property Email() As String
        Get
            Email = mvarEmail
        End Get
        Set(ByVal Value As String)
            mvarEmail = Value
        End Set
    End Property

    Friend Property IloscEwidencji() As Integer
        Get
            IloscEwidencji = mvarIloscEwidencji
        End Get
        Set(ByVal Value As Integer)
            mvarIloscEwidencji = Value
        End Set
    End Property

    Friend Property IloscStanowisk() As Integer
        Get
            IloscStanowisk = mvarIloscStanowisk
        End Get
        Set(ByVal Value As Integer)
            mvarIloscStanowisk = Value
        End Set
    End Property
    ''' <summary>
    ''' Counts TerminalUsers, so reading it loads that collection if it is not filled yet.
    ''' </summary>
    Friend ReadOnly Property IloscTerminali() As Integer
        Get
            Return TerminalUsers.Count
        End Get
    End Property

    Friend Property NumerSeryjny() As String
        Get
            NumerSeryjny = mvarNumerSeryjny
        End Get
        Set(ByVal Value As String)
            mvarNumerSeryjny = Value
        End Set
    End Property

    Friend Property Haslo() As String
        Get
            Haslo = mvarHaslo
        End Get
        Set(ByVal Value As String)
            mvarHaslo = Value
        End Set
    End Property

    Friend Property Sygnatura() As String
        Get
            Sygnatura = mvarSygnatura
        End Get
        Set(ByVal Value As String)
            mvarSygnatura = Value
        End Set
    End Property

    Friend Property INetKod() As String
        Get
            INetKod = mvarINetKod
        End Get
        Set(ByVal Value As String)
            mvarINetKod = Value
        End Set
    End Property
    Friend Property INetServiceName() As String
        Get
            INetServiceName = mvarINetServiceName
        End Get
        Set(ByVal Value As String)
            mvarINetServiceName = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the login address by replacing the service file name pvinetksiegi.asmx in
    ''' INetServiceName with login.aspx. If that text does not occur, the name is returned
    ''' unchanged.
    ''' </summary>
    Friend ReadOnly Property INetUserLoginUrl() As String
        Get
            Return mvarINetServiceName.Replace("pvinetksiegi.asmx", "login.aspx")
        End Get
    End Property

    Friend Property INetTimeout() As Int16
        Get
            INetTimeout = mvarINetTimeout
        End Get
        Set(ByVal Value As Int16)
            mvarINetTimeout = Value
        End Set
    End Property

    Friend Property DokZewn() As CApp.YesNo
        Get
            DokZewn = mvarDokZewn
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarDokZewn = Value
        End Set
    End Property

    Friend Property DokZewnComputerName() As String
        Get
            DokZewnComputerName = mvarDokZewnComputerName
        End Get
        Set(ByVal Value As String)
            mvarDokZewnComputerName = Value
        End Set
    End Property

    Friend Property DokZewnInstanceName() As String
        Get
            DokZewnInstanceName = mvarDokZewnInstanceName
        End Get
        Set(ByVal Value As String)
            mvarDokZewnInstanceName = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns the fixed name PVKsiegiDokZewn, so DokZewnLogOnInfo uses that
    ''' name. The setter's value is stored separately and is what SetSqlParams persists.
    ''' </summary>
    Friend Property DokZewnDatabaseName() As String
        Get
            DokZewnDatabaseName = "PVKsiegiDokZewn"
        End Get
        Set(ByVal Value As String)
            mvarDokZewnDatabaseName = Value
        End Set
    End Property

    Friend Property DokZewnUserName() As String
        Get
            DokZewnUserName = mvarDokZewnUserName
        End Get
        Set(ByVal Value As String)
            mvarDokZewnUserName = Value
        End Set
    End Property

    Friend Property DokZewnUserPwd() As String
        Get
            DokZewnUserPwd = mvarDokZewnUserPwd
        End Get
        Set(ByVal Value As String)
            mvarDokZewnUserPwd = Value
        End Set
    End Property

    Friend Property Wersja() As String
        Get
            Wersja = mvarWersja
        End Get
        Set(ByVal Value As String)
            mvarWersja = Value
        End Set
    End Property

    Friend Property SmtpClient() As CApp.YesNo
        Get
            SmtpClient = mvarSmtpClient
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarSmtpClient = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new CLogOnInfo on every read from the DokZewn fields. DokZewnInstanceName goes into
    ''' ServerName, and the password is the decrypted value held in memory.
    ''' </summary>
    Friend ReadOnly Property DokZewnLogOnInfo() As CLogOnInfo
        Get
            Dim lObjLogOnInfo As New CLogOnInfo("")

            lObjLogOnInfo.ComputerName = Me.DokZewnComputerName
            lObjLogOnInfo.ServerName = Me.DokZewnInstanceName
            lObjLogOnInfo.DatabaseName = Me.DokZewnDatabaseName
            lObjLogOnInfo.UserName = Me.DokZewnUserName
            lObjLogOnInfo.Password = Me.DokZewnUserPwd

            Return lObjLogOnInfo
        End Get
    End Property

    ''' <summary>
    ''' Tries a new connection on every read, closing it again if it opened, and returns the CRet
    ''' from OpenSqlConnection. When DokZewn is not Yes it returns a failed CRet without trying to
    ''' connect.
    ''' </summary>
    Friend ReadOnly Property DokZewnChkCnn() As CRet
        Get
            Dim ldb As CDb
            Dim lResult As New CRet

            If (Me.DokZewn = CApp.YesNo.Yes) Then
                ' Sprawdzenie polaczenia
                ldb = New CDb()
                lResult = ldb.OpenSqlConnection(Me.DokZewnLogOnInfo)
                If (lResult.BResult) Then
                    ldb.CloseSqlConnection()
                End If

                ldb = Nothing
            Else
                lResult = New CRet(False)
            End If

            Return lResult

        End Get

    End Property

    ''' <summary>
    ''' Tries the connection only on the first read and caches the result. Later reads return the
    ''' cached flag even if DokZewn or the connection fields have changed since. A failed attempt
    ''' leaves the flag False.
    ''' </summary>
    Friend ReadOnly Property DokZewnEnabled() As Boolean
        Get
            Dim ldb As CDb
            Dim lResult As New CRet

            If Not (Me.mvarDokZewnChecked) Then

                If (Me.DokZewn = CApp.YesNo.Yes) Then
                    ' Sprawdzenie polaczenia
                    ldb = New CDb()
                    lResult = ldb.OpenSqlConnection(Me.DokZewnLogOnInfo)
                    If (lResult.BResult) Then
                        ldb.CloseSqlConnection()
                        Me.mvarDokZewnEnabled = True
                    End If

                    ldb = Nothing
                Else
                    Me.mvarDokZewnEnabled = False
                End If
                Me.mvarDokZewnChecked = True
            End If

            Return (Me.mvarDokZewnEnabled)

        End Get

    End Property

    ''' <summary>
    ''' Loads the collection on first access through FillCollection(False). Later reads return the
    ''' same instance until FillObjectFromDb or New(CDb) builds a new one.
    ''' </summary>
    Friend ReadOnly Property Ewidencje() As CEwidencje
        Get
            If Not Me.mvarEwidencje.Filled Then
                Me.mvarEwidencje.FillCollection(False)
            End If

            Return (Me.mvarEwidencje)
        End Get

    End Property


    Friend ReadOnly Property TerminalUsers() As CTerminalUsers
        Get
            If Not Me.mvarTerminalUsers.Filled Then
                Me.mvarTerminalUsers.FillCollection(False)
            End If

            Return (Me.mvarTerminalUsers)
        End Get
    End Property
    ''' <summary>
    ''' Adds up MaxCount over all Ewidencje entries. An empty collection gives 0.
    ''' </summary>
    Public Function GetIloscLokali() As Integer
        Dim lObjEw As CEwidencja = Nothing
        Dim lInt32Sum As Integer = 0

        For Each lObjEw In Me.Ewidencje
            lInt32Sum += lObjEw.MaxCount
        Next

        Return lInt32Sum

    End Function

    Public Overrides Function ToText() As String
        Return Nazwa & ", " & Ulica & ", " & Poczta
    End Function
    ''' <summary>
    ''' Calls IsRegistered on every use. A passing check gives the licence holder text from ToText,
    ''' and any failure gives the fixed unregistered notice, whatever the failure's message was.
    ''' </summary>
    Friend Function OwnerInfo() As String
        If (Me.IsRegistered.BResult) Then
            Return "Licencję posiada: " & Me.ToText()
        Else
            Return "Ten produkt nie jest zarejestrowany. Używanie programu do celów innych niż testowanie jest zabronione."
        End If
    End Function
    ''' <summary>
    ''' Removes "/pvinetksiegi.asmx" from INetServiceName to get the base address. If
    ''' INetServiceName does not contain it, the value is returned as is.
    ''' </summary>
    Public Function INetHttpAddress() As String
        Return Me.INetServiceName.Replace("/pvinetksiegi.asmx", "")
    End Function

End Class
