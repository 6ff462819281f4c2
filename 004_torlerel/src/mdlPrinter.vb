''' <summary>
''' Lists folders and files on a database server by running dir through master..xp_cmdshell,
''' encrypts strings with DES, and sums account records over month or document-date ranges.
''' CServerFolder nodes get their path and connection by walking up the Parent chain to the root,
''' which alone owns the CSqlConnection, and load their subfolders only on first access. CInfoKonta
''' and CInfoKontaPoza build a WHERE clause for one account, query ObjApp.Db, and cache Bo and
''' Obroty until a refresh is forced. CWnMa carries the KwotaWn and KwotaMa pair and nets it in
''' Saldo. CKontaZestawieniaKs tells its base collection which table, parent column and item type it
''' holds.
''' </summary>
Public Class CServerFolder
#Region "Property"
    ''' <summary>
    ''' Stays Nothing until SubFolders is first read; after that it is kept even when empty, so a
    ''' failed or empty first listing is never retried.
    ''' </summary>
    Private mvarSubfolders As Collection
    ''' <summary>
    ''' Nothing only for the root; FullPath and SqlConnection follow this chain upward to reach the
    ''' root.
    ''' </summary>
    Private mvarParent As CServerFolder
    Private mvarName As String
    ''' <summary>
    ''' Set only by the root constructor; child folders keep Nothing here and borrow the root's
    ''' connection.
    ''' </summary>
    Private mvarSqlConnection As CSqlConnection

    Private mvarRetPath As String = ""
    Private mvarRetFileName As String = ""
    Private mvarRetFileExt As String = ""
    ''' <summary>
    ''' Child folders never set this, so they report the enum's first member, OnlyFolder.
    ''' </summary>
    Private mvarRetType As eRetType

    Public Enum eRetType
        OnlyFolder
        FolderAndFile
    End Enum
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Used by FillSubFolders for each directory name dir returns. The name is stored without a
    ''' trailing backslash because FullPath appends one, and the child gets no connection of its own
    ''' and an empty RetFileExt.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CServerFolder, ByVal lStrName As String)
        mvarParent = lObjParent

        mvarName = lStrName

    End Sub

    Friend Sub New(ByVal lObjLogOnInfo As CLogOnInfo, ByVal lStrName As String, ByVal lRetType As eRetType, Optional ByVal lStrRetFileExt As String = "*.bak")
        mvarParent = Nothing

        ' Makes the root name end in a backslash so FullPath can append child names directly:
        ' D:\Kopie becomes D:\Kopie\, and D:\Kopie\ is kept as it is.
        If Microsoft.VisualBasic.Right(lStrName, 1) <> "\" Then
            mvarName = lStrName & "\"
        Else
            mvarName = lStrName
        End If

        mvarRetType = lRetType
        mvarRetFileExt = lStrRetFileExt

        ' The root owns the only connection in the tree; every descendant reaches it through
        ' SqlConnection.
        mvarSqlConnection = New CSqlConnection(lObjLogOnInfo)

    End Sub

#End Region

#Region "Property"

    Friend ReadOnly Property Parent() As CServerFolder
        Get

            Parent = mvarParent

        End Get
    End Property

    Friend ReadOnly Property FullPath() As String
        Get
            ' Recurses to the root, so a child Arch under root D:\Kopie\ yields D:\Kopie\Arch\,
            ' and its child X yields D:\Kopie\Arch\X\.
            If Not IsNothing(Parent) Then

                FullPath = Parent.FullPath & Name & "\"

            Else
                FullPath = mvarName
            End If

        End Get
    End Property

    Friend ReadOnly Property SqlConnection() As CSqlConnection
        Get
            ' A child has no connection, so the lookup climbs parents until the root; the tree
            ' must therefore hang from a folder built with the logon constructor.
            If IsNothing(mvarSqlConnection) Then
                SqlConnection = Parent.SqlConnection
            Else
                SqlConnection = mvarSqlConnection
            End If

        End Get
    End Property

    Friend ReadOnly Property Name() As String
        Get

            Name = mvarName

        End Get
    End Property

    Friend ReadOnly Property SubFolders() As Collection
        Get
            ' Wypełnij podfoldery
            If IsNothing(mvarSubfolders) Then
                ' Runs only once per folder; later reads return the cached collection even if the
                ' server's folders have changed.
                Call FillSubFolders()
            End If

            SubFolders = mvarSubfolders

        End Get
    End Property

    ''' <summary>
    ''' Not cached: each read opens the connection, runs two dir commands and closes it. If the
    ''' connection does not open, an empty Collection is returned.
    ''' </summary>
    Friend ReadOnly Property Files(ByVal lStrFileMask As String) As Collection
        Get

            Dim lColFiles As New Collection
            Dim lDTab As DataTable
            Dim lDRow As DataRow
            Dim lStrTemp As String = ""

            ' Jeżeli na serwerze jest plik o nazwie nijako. nazwie, to taki plik
            'pomijamy przy listowaniu plików, ponieważ jest to plik kontrolny
            'wskazujący, że na serwerze współdzielonym jest TCPIP
            If SqlConnection.OpenSqlConnection(Nothing).BResult Then
                ' Whatever the first output line of this command is becomes lStrTemp, and any
                ' listing row equal to it is dropped below; if no row or a NULL comes back,
                ' lStrTemp stays empty.
                lDTab = SqlConnection.GetDataTableBySql("master..xp_cmdshell 'dir aszsaswew.sdr /B /A:-D'")

                If Not IsNothing(lDTab) Then
                    If lDTab.Rows.Count > 0 Then
                        If Not IsDBNull(lDTab.Rows(0)(0)) Then
                            lStrTemp = lDTab.Rows(0)(0)
                        End If
                    End If
                End If

                ' The mask is joined to FullPath inside the quotes; /B gives bare names and /A:-D
                ' leaves out directories.
                lDTab = SqlConnection.GetDataTableBySql("master..xp_cmdshell 'dir " & QuoteCmdPath(FullPath & lStrFileMask) & " /B /A:-D'")
                If Not IsNothing(lDTab) Then
                    For Each lDRow In lDTab.Rows
                        Try
                            ' NULL output rows are skipped, and any error on a single row is
                            ' swallowed so the rest of the listing still loads.
                            If Not IsDBNull(lDRow(0)) Then
                                If lDRow(0) <> lStrTemp Then
                                    Call lColFiles.Add(lDRow(0))
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
                ' Closed only inside the success branch, because it was opened only there.
                Call SqlConnection.CloseSqlConnection()

            End If

            Files = lColFiles

        End Get
    End Property

    Private Sub FillSubFolders()

        mvarSubfolders = New Collection
        Dim lDTab As DataTable
        Dim lDRow As DataRow

        If SqlConnection.OpenSqlConnection(Nothing).BResult Then
            ' /A:D restricts the output to directories, each row becoming one child folder.
            lDTab = SqlConnection.GetDataTableBySql("master..xp_cmdshell 'dir " & QuoteCmdPath(FullPath) & " /B /A:D'")

            If Not IsNothing(lDTab) Then
                For Each lDRow In lDTab.Rows
                    Try
                        If Not IsDBNull(lDRow(0)) Then
                            Call mvarSubfolders.Add(New CServerFolder(Me,
                                        lDRow(0)))
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
            Call SqlConnection.CloseSqlConnection()
        End If

    End Sub

    ''' <summary>
    ''' The result is spliced into a T-SQL string literal, so single quotes are doubled, and double
    ''' quotes are stripped before the whole path is wrapped in them for cmd. For example C:\It's
    ''' becomes "C:\It''s", which SQL reads back as "C:\It's". Appending "" turns a Nothing path
    ''' into an empty one.
    ''' </summary>
    Private Shared Function QuoteCmdPath(ByVal lStrPath As String) As String
        Return """" & Replace(Replace(lStrPath & "", """", ""), "'", "''") & """"
    End Function

    ''' <summary>
    ''' określa pola NAZWAFOLDERU i NAZWAPLIKU do zwrócenia kursora na odpowiedni serwer
    ''' </summary>
    ''' <remarks></remarks>
    Friend ReadOnly Property RetType() As eRetType
        Get
            RetType = mvarRetType

        End Get
    End Property

    ''' <summary>
    ''' Plain storage set and read by callers; no code in this class reads RetPath or RetFileName.
    ''' </summary>
    Friend Property RetPath() As String
        Get
            Return mvarRetPath

        End Get
        Set(ByVal value As String)
            mvarRetPath = value
        End Set
    End Property

    Friend Property RetFileName() As String
        Get
            Return mvarRetFileName

        End Get
        Set(ByVal value As String)
            mvarRetFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as the root constructor's argument (*.bak unless given) and as an empty string for
    ''' child folders.
    ''' </summary>
    Friend Property RetFileExt() As String
        Get
            Return mvarRetFileExt

        End Get
        Set(ByVal value As String)
            mvarRetFileExt = value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' EnCrypt and DeCrypt only round-trip because both build the same key through GetKey(8) and use
''' the same mvarVector.
''' </summary>
Public Class CSimpleCr
#Region "Property"

    Private mvarKey() As Byte
    ''' <summary>
    ''' DES uses 8-byte blocks, so this vector must stay exactly 8 bytes long.
    ''' </summary>
    Private mvarVector() As Byte = {9, 8, 8, 7, 34, 36, 74, 67}

#End Region

#Region "Constructor"

    Friend Sub New()

    End Sub

#End Region

#Region "Function"

    ''' <summary>
    ''' Converts the string to UTF-16 bytes and encrypts them with DES under the fixed key and
    ''' vector; an empty string returns Nothing instead of an array.
    ''' </summary>
    Friend Function EnCrypt(ByVal lSrcString As String) As Byte()

        Dim lBytClearBytes() As Byte
        Dim lBytCryptBytes() As Byte = Nothing

        Dim lDesProvider As New System.Security.Cryptography.DESCryptoServiceProvider

        If lSrcString <> "" Then
            lBytClearBytes = New System.Text.UnicodeEncoding().GetBytes(lSrcString)
            ' The key depends only on the length, so every call and every instance uses the same
            ' key.
            mvarKey = GetKey(8)

            Dim lDesTrans As System.Security.Cryptography.ICryptoTransform = lDesProvider.CreateEncryptor(mvarKey, mvarVector)

            ' With .NET's default PKCS7 padding the output is a whole number of 8-byte blocks:
            ' "ab" gives 4 UTF-16 bytes, padded to one 8-byte block, which EncryptString turns
            ' into 12 Base64 characters.
            lBytCryptBytes = lDesTrans.TransformFinalBlock(lBytClearBytes, 0, lBytClearBytes.Length)
        End If
        lDesProvider.Dispose()


        Return lBytCryptBytes

    End Function

    ''' <summary>
    ''' Reverses EnCrypt: decrypts with the same key and vector, then reads the bytes as UTF-16.
    ''' Data encrypted any other way fails padding checks and throws.
    ''' </summary>
    Friend Function DeCrypt(ByVal lSrcData() As Byte) As String
        Dim lDeCryptString As String = ""
        Dim lBytArrayBytes() As Byte

        Dim lDesProvider As New System.Security.Cryptography.DESCryptoServiceProvider

        ' A zero-length array returns an empty string; a Nothing array throws here because Length
        ' is read directly.
        If lSrcData.Length > 0 Then
            mvarKey = GetKey(8)

            Dim lDesTrans As System.Security.Cryptography.ICryptoTransform = lDesProvider.CreateDecryptor(mvarKey, mvarVector)

            lBytArrayBytes = lDesTrans.TransformFinalBlock(lSrcData, 0, lSrcData.Length)

            lDeCryptString = New System.Text.UnicodeEncoding().GetString(lBytArrayBytes)

        End If

        lDesProvider.Dispose()

        Return lDeCryptString

    End Function

    ''' <summary>
    ''' Fills the array with its own indexes, so GetKey(8) returns bytes 0 through 7.
    ''' </summary>
    Private Function GetKey(ByVal lIntLength As Integer) As Byte()

        Dim lIntCounter As Integer
        Dim lBytTemp(lIntLength - 1) As Byte


        For lIntCounter = 0 To lBytTemp.GetUpperBound(0)
            lBytTemp(lIntCounter) = lIntCounter
        Next

        GetKey = lBytTemp
    End Function


    ''' <summary>
    ''' Any failure returns an empty string; an empty input also ends here, because EnCrypt returns
    ''' Nothing and ToBase64String throws on it.
    ''' </summary>
    Friend Function EncryptString(ByVal lStr As String) As String
        EncryptString = ""
        Try
            EncryptString = Convert.ToBase64String(Me.EnCrypt(lStr))
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' An empty input decodes to a zero-length array and comes back as an empty string; invalid
    ''' Base64 or data that fails to decrypt also give an empty string.
    ''' </summary>
    Friend Function DecryptString(ByVal lStr As String) As String
        DecryptString = ""
        Try
            DecryptString = Me.DeCrypt(System.Convert.FromBase64String(lStr))
        Catch ex As Exception

        End Try

    End Function

#End Region


End Class

''' <summary>
''' Holds the sums for one CKonto between OkresOd and OkresDo; Bo and Obroty cache CWnMa results by
''' their Filled flags, and Saldo combines them.
''' </summary>
Public Class CInfoKonta
    Private mvarOkresOd As COkres
    Private mvarOkresDo As COkres
    Private mvarKonto As CKonto

    ''' <summary>
    ''' A new CWnMa has Filled False, so the first Bo or Obroty call always queries.
    ''' </summary>
    Private mvarBo As New CWnMa
    Private mvarObroty As New CWnMa
    Private mvarSaldo As New CWnMa

    Friend Sub New(ByVal lObjKonto As CKonto, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
        mvarKonto = lObjKonto
        mvarOkresOd = lObjOkresOd
        mvarOkresDo = lObjOkresDo
    End Sub

    ''' <summary>
    ''' Forces both cached values to be read again from the database.
    ''' </summary>
    Friend Sub RefreshAllValues()
        Call Bo(True)
        Call Obroty(True)
    End Sub

    ''' <summary>
    ''' Queries only when the cached value is unfilled or lBRefresh is True; SumZapisy either
    ''' returns a filled CWnMa or throws, so afterwards the cache holds.
    ''' </summary>
    Friend Function Bo(Optional ByVal lBRefresh As Boolean = False) As CWnMa
        If Not mvarBo.Filled Or lBRefresh Then
            ' When OkresOd is month 1, only records whose RokMiesiac equals Rok & "00" of OkresDo
            ' are summed; the string turns into an Integer, so Rok 2020 gives 202000.
            If mvarOkresOd.Miesiac = 1 Then
                mvarBo = Me.SumZapisy(mvarOkresDo.Rok & "00", mvarOkresDo.Rok & "00")
            Else
                ' Otherwise the range runs from the year's 00 value to just before OkresOd; if
                ' RokMiesiac were 202005, that is 202000 to 202004.
                mvarBo = Me.SumZapisy(mvarOkresOd.Rok & "00", mvarOkresOd.RokMiesiac - 1)
            End If
        End If

        Return mvarBo
    End Function

    Friend Function Obroty(Optional ByVal lBRefresh As Boolean = False) As CWnMa
        ' Sums RokMiesiac from OkresOd through OkresDo inclusive.
        If Not mvarObroty.Filled Or lBRefresh Then
            mvarObroty = Me.SumZapisy(mvarOkresOd.RokMiesiac, mvarOkresDo.RokMiesiac)
        End If

        Return mvarObroty
    End Function

    ''' <summary>
    ''' Adds Bo and Obroty side by side and nets them. For Bo of 100 KwotaWn and 30 KwotaMa plus
    ''' Obroty of 20 and 50, the sums are 120 and 80, and the default side gives a KwotaWn of 40.
    ''' </summary>
    Friend Function Saldo(Optional ByVal lStrona As CWnMa.eStrona = CWnMa.eStrona.Default) As CWnMa
        Dim lDecKwotaWn As Decimal = 0
        Dim lDecKwotaMa As Decimal = 0

        If Not mvarBo.Filled Then Call Bo()
        If Not mvarObroty.Filled Then Call Obroty()

        lDecKwotaWn = mvarBo.KwotaWn + mvarObroty.KwotaWn
        lDecKwotaMa = mvarBo.KwotaMa + mvarObroty.KwotaMa

        Saldo = (New CWnMa(lDecKwotaWn, lDecKwotaMa)).Saldo(lStrona)

    End Function

    ''' <summary>
    ''' Sums KwotaWn and KwotaMa from tbZapisy for this account in an inclusive RokMiesiac range and
    ''' returns them as a filled CWnMa; any database error propagates to the caller.
    ''' </summary>
    Private Function SumZapisy(ByVal lRokMiesiacOd As Integer, ByVal lRokMiesiacDo As Integer) As CWnMa
        Dim lCWnMa As New CWnMa

        Dim lDTab As DataTable
        Dim lDRow As DataRow
        Dim lStrWhere As String = ""

        Dim lCmd As SqlClient.SqlCommand
        lCmd = ObjApp.Db.CreateCommand()
        Try
            ' Analityczne accounts match by IdKonta, either with a specific IdPozycjiSlownika or
            ' with none; the others match every record whose NrKontaValue starts with this
            ' account's number.
            If mvarKonto.Analityczne Then
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika = @IdPozycjiSlownika "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika IS NULL "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))

                End Select
            Else
                ' Only the prefix length is written into the SQL text; the number itself goes in
                ' as a parameter. A NrKontaValue of 201 compares LEFT(NrKontaValue,3), so 201-01
                ' and 2015 both count.
                lStrWhere = " LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue"
                lCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If

            lCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacOd", lRokMiesiacOd))
            lCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacDo", lRokMiesiacDo))
            ' ISNULL makes an account with no matching records return 0 and 0, so a valid result
            ' always has one row.
            lCmd.CommandText = "SELECT ISNULL(SUM(KwotaWn), 0) AS KwotaWn, ISNULL(SUM(KwotaMa), 0) AS KwotaMa  FROM tbZapisy " &
                    " WHERE " & lStrWhere & " AND RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo "
            lDTab = ObjApp.Db.GetDataTable(lCmd)

            If Not IsNothing(lDTab) AndAlso lDTab.Rows.Count > 0 Then
                lDRow = lDTab.Rows(0)
                lCWnMa = New CWnMa(
                    CDec(lDRow("KwotaWn")),
                    CDec(lDRow("KwotaMa")))

            Else
                ' CDb.GetDataTable gives back an empty table when the query fails.
                Throw New DataException("Nie można odczytać zapisów konta " & mvarKonto.NrKonta)
            End If
        Catch ex As Exception
            ' Rethrows unchanged so the caller sees the original exception, while Finally still
            ' disposes the command.
            Throw
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lCWnMa

    End Function

    ''' <summary>
    ''' Like SumZapisy but over V_ZAPISY_KONT by DataDokumentu, bounded by PVMinDate and PVMaxDate
    ''' of the given dates; results are not cached, so each call queries.
    ''' </summary>
    Friend Function ObrotyOdDo(ByVal lDataOd As Date, ByVal lDataDo As Date) As CWnMa
        Dim lCWnMa As New CWnMa

        Dim lDTab As DataTable
        Dim lDRow As DataRow
        Dim lStrWhere As String = ""

        Dim lCmd As SqlClient.SqlCommand
        lCmd = ObjApp.Db.CreateCommand()
        Try
            If mvarKonto.Analityczne Then
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika = @IdPozycjiSlownika "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika IS NULL "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))

                End Select
            Else
                lStrWhere = " LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue"
                lCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If

            lCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDokumentuOd", PVMinDate(lDataOd)))
            lCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDokumentuDo", PVMaxDate(lDataDo)))
            lCmd.CommandText = "SELECT ISNULL(SUM(KwotaWn), 0) AS KwotaWn, ISNULL(SUM(KwotaMa), 0) AS KwotaMa  FROM V_ZAPISY_KONT " &
                    " WHERE " & lStrWhere & " AND DataDokumentu >= @DataDokumentuOd AND DataDokumentu <= @DataDokumentuDo "
            lDTab = ObjApp.Db.GetDataTable(lCmd)

            If Not IsNothing(lDTab) AndAlso lDTab.Rows.Count > 0 Then
                lDRow = lDTab.Rows(0)
                lCWnMa = New CWnMa(
                    CDec(lDRow("KwotaWn")),
                    CDec(lDRow("KwotaMa")))

            Else
                Throw New DataException("Nie można odczytać zapisów konta " & mvarKonto.NrKonta)
            End If
        Catch ex As Exception
            Throw
        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lCWnMa
    End Function

    ''' <summary>
    ''' Totals KwotaWn and KwotaMa from the MinDate of ObjApp.Okresy.ItemBo through PVMaxDate of
    ''' lData, using the same account filter; not cached.
    ''' </summary>
    Friend Function ObrotyNaDzien(ByVal lData As Date) As CWnMa
        Dim lCWnMa As New CWnMa

        Dim lDTab As DataTable
        Dim lDRow As DataRow
        Dim lStrWhere As String = ""

        Dim lCmd As SqlClient.SqlCommand
        lCmd = ObjApp.Db.CreateCommand()
        Try
            If mvarKonto.Analityczne Then
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika = @IdPozycjiSlownika "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika IS NULL "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))

                End Select
            Else
                lStrWhere = " LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue"
                lCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If

            lCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDokumentuOd", ObjApp.Okresy.ItemBo.MinDate()))
            lCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDokumentuDo", PVMaxDate(lData)))
            lCmd.CommandText = "SELECT ISNULL(SUM(KwotaWn), 0) AS KwotaWn, ISNULL(SUM(KwotaMa), 0) AS KwotaMa  FROM V_ZAPISY_KONT " &
                    " WHERE " & lStrWhere & " AND DataDokumentu >= @DataDokumentuOd AND DataDokumentu <= @DataDokumentuDo "
            lDTab = ObjApp.Db.GetDataTable(lCmd)

            If Not IsNothing(lDTab) AndAlso lDTab.Rows.Count > 0 Then
                lDRow = lDTab.Rows(0)
                lCWnMa = New CWnMa(
                    CDec(lDRow("KwotaWn")),
                    CDec(lDRow("KwotaMa")))
            Else
                Throw New DataException("Nie można odczytać zapisów konta " & mvarKonto.NrKonta)
            End If
        Catch ex As Exception
            Throw

        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try

        Return lCWnMa
    End Function

    Friend ReadOnly Property Konto() As CKonto
        Get
            Konto = mvarKonto
        End Get
    End Property

    Friend ReadOnly Property OkresOd() As COkres
        Get
            OkresOd = mvarOkresOd
        End Get
    End Property

    Friend ReadOnly Property OkresDo() As COkres
        Get
            OkresDo = mvarOkresDo
        End Get
    End Property


End Class

''' <summary>
''' Pair of KwotaWn and KwotaMa amounts with a Filled flag that tells callers whether values were
''' ever assigned.
''' </summary>
Public Class CWnMa
    Private mvarKwotaWn As Decimal = 0
    Private mvarKwotaMa As Decimal = 0
    ''' <summary>
    ''' Set by the two-argument constructor or either setter and never cleared; CInfoKonta uses it
    ''' as its cache flag.
    ''' </summary>
    Private mvarFilled As Boolean = False

    Public Enum eStrona
        [Default]
        Wn
        Ma
    End Enum

    ''' <summary>
    ''' Leaves both amounts at 0 and Filled False.
    ''' </summary>
    Friend Sub New()

    End Sub

    Friend Sub New(ByVal lDecWn As Decimal, ByVal lDecMa As Decimal)
        mvarKwotaWn = lDecWn
        mvarKwotaMa = lDecMa
        mvarFilled = True
    End Sub

    ''' <summary>
    ''' Returns a new CWnMa rather than changing this one; Default puts the net on whichever side is
    ''' larger, while Wn or Ma forces that side even if the result is negative.
    ''' </summary>
    Friend Function Saldo(Optional ByVal lStrona As CWnMa.eStrona = CWnMa.eStrona.Default) As CWnMa
        Dim lCWnMa As New CWnMa

        Select Case lStrona
            Case eStrona.Default
                ' If the sides are equal, the else branch runs and returns 0 and 0, still marked
                ' Filled.
                If mvarKwotaWn - mvarKwotaMa > 0 Then
                    lCWnMa = New CWnMa(mvarKwotaWn - mvarKwotaMa, 0)
                Else
                    lCWnMa = New CWnMa(0, mvarKwotaMa - mvarKwotaWn)
                End If

            Case eStrona.Wn
                ' For KwotaWn 50 and KwotaMa 80 this gives a KwotaWn of -30.
                lCWnMa = New CWnMa(mvarKwotaWn - mvarKwotaMa, 0)

            Case eStrona.Ma
                lCWnMa = New CWnMa(0, mvarKwotaMa - mvarKwotaWn)

        End Select

        Saldo = lCWnMa

    End Function

    Friend Property KwotaWn() As Decimal
        Get
            Return mvarKwotaWn

        End Get
        Set(ByVal value As Decimal)
            ' Assigning either amount marks the pair Filled, even when the value is 0.
            mvarKwotaWn = value
            mvarFilled = True

        End Set
    End Property

    Friend Property KwotaMa() As Decimal
        Get
            Return mvarKwotaMa

        End Get
        Set(ByVal value As Decimal)
            mvarKwotaMa = value
            mvarFilled = True

        End Set
    End Property

    Friend ReadOnly Property Filled() As Boolean
        Get
            Return mvarFilled

        End Get
    End Property

End Class

''' <summary>
''' Counterpart of CInfoKonta for a CKontoPozaksiegowe with a single signed amount; Bo and Obroty
''' share one mvarFilled flag.
''' </summary>
Public Class CInfoKontaPoza
    Private mvarOkresOd As COkres
    Private mvarOkresDo As COkres
    Private mvarKonto As CKontoPozaksiegowe

    Private mvarBo As Decimal = 0
    Private mvarObroty As Decimal = 0
    Private mvarSaldo As Decimal = 0
    ''' <summary>
    ''' Set only by RefreshAllValues, so until that runs, every Bo, Obroty or Saldo call queries the
    ''' database again.
    ''' </summary>
    Private mvarFilled As Boolean = False

    Friend Sub New(ByVal lObjKonto As CKontoPozaksiegowe, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
        mvarKonto = lObjKonto
        mvarOkresOd = lObjOkresOd
        mvarOkresDo = lObjOkresDo
    End Sub

    Friend Sub RefreshAllValues()
        Call Bo(True)
        Call Obroty(True)
        ' Set after both queries succeed; if one throws, the flag stays as it was.
        mvarFilled = True
    End Sub

    Friend Function Bo(Optional ByVal lBRefresh As Boolean = False) As Decimal
        If Not mvarFilled Or lBRefresh Then
            ' Same period choice as CInfoKonta.Bo, including the switch to OkresDo.Rok when
            ' OkresOd is month 1.
            If mvarOkresOd.Miesiac = 1 Then
                mvarBo = Me.SumZapisy(mvarOkresDo.Rok & "00", mvarOkresDo.Rok & "00")
            Else
                mvarBo = Me.SumZapisy(mvarOkresOd.Rok & "00", mvarOkresOd.RokMiesiac - 1)
            End If
        End If

        Return mvarBo
    End Function

    Friend Function Obroty(Optional ByVal lBRefresh As Boolean = False) As Decimal
        If Not mvarFilled Or lBRefresh Then
            mvarObroty = Me.SumZapisy(mvarOkresOd.RokMiesiac, mvarOkresDo.RokMiesiac)
        End If

        Return mvarObroty
    End Function

    ''' <summary>
    ''' Plain sum of Bo and Obroty, with no sides to net: Bo 100 and Obroty -30 give 70.
    ''' </summary>
    Friend Function Saldo() As Decimal
        Dim lDecSaldo As Decimal = 0

        Call Bo()
        Call Obroty()

        lDecSaldo = mvarBo + mvarObroty

        Saldo = lDecSaldo

    End Function

    ''' <summary>
    ''' Sums Kwota from tbZapisyPozaksiegowe for this account in an inclusive RokMiesiac range with
    ''' the same account filter as CInfoKonta. An empty table throws, and all errors propagate.
    ''' </summary>
    Private Function SumZapisy(ByVal lRokMiesiacOd As Integer, ByVal lRokMiesiacDo As Integer) As Decimal

        Dim lDTab As DataTable
        Dim lDRow As DataRow
        Dim lStrWhere As String = ""
        Dim lCmd As SqlClient.SqlCommand
        lCmd = ObjApp.Db.CreateCommand()
        Try
            If mvarKonto.Analityczne Then
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika = @IdPozycjiSlownika "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        lStrWhere = " IdKonta = @IdKonta AND IdPozycjiSlownika IS NULL "
                        lCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))

                End Select
            Else
                lStrWhere = " LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue"
                lCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If

            lCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacOd", lRokMiesiacOd))
            lCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiacDo", lRokMiesiacDo))
            ' ISNULL gives 0 when no records match, so a successful query always returns one row.
            lCmd.CommandText = "SELECT ISNULL(SUM(Kwota), 0) AS Kwota FROM tbZapisyPozaksiegowe " &
                    " WHERE " & lStrWhere & " AND RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo "
            lDTab = ObjApp.Db.GetDataTable(lCmd)

            If Not IsNothing(lDTab) AndAlso lDTab.Rows.Count > 0 Then
                lDRow = lDTab.Rows(0)
                SumZapisy = CDec(lDRow("Kwota"))

            Else
                Throw New DataException("Nie można odczytać zapisów konta " & mvarKonto.NrKonta)
            End If
        Catch ex As Exception
            Throw

        Finally
            lCmd.Dispose()
            lCmd = Nothing
        End Try


    End Function

    Friend ReadOnly Property Konto() As CKontoPozaksiegowe
        Get
            Konto = mvarKonto
        End Get
    End Property

    Friend ReadOnly Property OkresOd() As COkres
        Get
            OkresOd = mvarOkresOd
        End Get
    End Property

    Friend ReadOnly Property OkresDo() As COkres
        Get
            OkresDo = mvarOkresDo
        End Get
    End Property


End Class

''' <summary>
''' Collection of CKontoZestawieniaKs rows owned by one CPozycjaZestawieniaKs; the overrides supply
''' its table, its parent key column and its item factories to CBaseDbCollection.
''' </summary>
Public Class CKontaZestawieniaKs
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CPozycjaZestawieniaKs)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbKontaZestawienKs"
    End Function

    ''' <summary>
    ''' Column in tbKontaZestawienKs that holds the owning item's Id.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdPozycji"
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As torlerel.CBaseDbObject) As torlerel.CBaseDbObject
        ' Builds an item attached to lObjParent and loads it by Id from the database.
        GetDbObjectItem = New CKontoZestawieniaKs(lObjParent)
        CType(GetDbObjectItem, CKontoZestawieniaKs).Fill(lIntId)

    End Function


    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As torlerel.CBaseDbObject) As torlerel.CBaseDbObject
        ' Builds an item attached to lObjParent and loads it from an XML element rather than the
        ' database.
        GetDbObjectItem = New CKontoZestawieniaKs(lObjParent)
        CType(GetDbObjectItem, CKontoZestawieniaKs).FillObjectFromXml(lObjXmlElement)

    End Function

End Class
