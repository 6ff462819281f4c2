' CEwidencja is a database record in table tbEwidencje that belongs to a CLicenseOwner. It owns a
' lazily loaded COkresyEwidencji collection of yearly periods. Each year maps to its own SQL
' Server database named "PVKsiegi_" + Symbol + "_" + year, and the class can create, list and drop
' these databases. Loading from a row verifies the record's Sygnatura and the owner's
' registration, and caps MaxCount at 5 unless both pass. CEwidencje holds the records of one
' license owner and adds lookups, a count summary by MaxCount and a sort by Symbol.
Imports System.Data.SqlClient
Imports System.Xml

Public Class CEwidencja
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Stored in the TypEwidencji column; the values 0, 1 and 2 match the list item ids in
    ''' FillCboTypEwidencji.
    ''' </summary>
    Public Enum eTypEwidencji
        All = 0
        Ksiegi = 1
        Pozaksiegowa = 2
    End Enum

    Private mvarSymbol As String = ""
    Private mvarMiejscowosc As String = ""
    Private mvarUlica As String = ""
    Private mvarPoczta As String = ""
    Private mvarTelefon As String = ""
    Private mvarEmail As String = ""
    Private mvarNip As String = ""
    ''' <summary>
    ''' 5 is the default limit and also the fallback whenever signature verification fails.
    ''' </summary>
    Private mvarMaxCount As Integer = 5
    Private mvarSygnatura As String = ""
    Private mvarTypEwidencji As eTypEwidencji = eTypEwidencji.Ksiegi
    Private mvarINet As CApp.YesNo = CApp.YesNo.No
    Private mvarINetKod As String = ""
    ''' <summary>
    ''' Bound to this record and replaced in New(CDb) and FillObjectFromDb; its contents are loaded
    ''' only when Okresy is first read.
    ''' </summary>
    Private mvarOkresy As COkresyEwidencji = New COkresyEwidencji(Me)
    Private mvarAktOkres As COkresEwidencji

    ''' <summary>
    ''' Every other constructor chains here, so Db starts as ObjApp.MainConfig.Db unless New(CDb)
    ''' replaces it.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarDb = Nothing
        mvarDb = ObjApp.MainConfig.Db
    End Sub

    ''' <summary>
    ''' The periods collection is rebuilt after Db is replaced.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        Me.New()
        mvarDb = lObjDb
        mvarOkresy = New COkresyEwidencji(Me)
    End Sub

    ''' <summary>
    ''' An id of 0 or less skips Fill and leaves the field defaults.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps this owner instead of loading one by
    ''' IdLicenseOwner.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbEwidencje"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CEwidencja"
    End Function

    ''' <summary>
    ''' Each column added here has a parameter of the same name with an "@" prefix in SetSqlParams.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdLicenseOwner")
            .Add("Symbol")
            .Add("Nip")
            .Add("Miejscowosc")
            .Add("Ulica")
            .Add("Poczta")
            .Add("Telefon")
            .Add("Email")
            .Add("MaxCount")
            .Add("Sygnatura")
            .Add("TypEwidencji")
            .Add("INet")
            .Add("INetKod")
        End With
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand,
                                         ByVal lCommandType As SqlCommandType)
        Dim lObjCRType As New CSimpleCr

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType

            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd
                    ' Insert and update require Parent to be a CLicenseOwner; its Id becomes the
                    ' foreign key.
                    .Parameters.Add(New SqlParameter("@IdLicenseOwner", DirectCast(Parent, CLicenseOwner).Id))
                    .Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
                    .Parameters.Add(New SqlParameter("@Nip", mvarNip))
                    .Parameters.Add(New SqlParameter("@Miejscowosc", mvarMiejscowosc))
                    .Parameters.Add(New SqlParameter("@Ulica", mvarUlica))
                    .Parameters.Add(New SqlParameter("@Poczta", mvarPoczta))
                    .Parameters.Add(New SqlParameter("@Telefon", mvarTelefon))
                    .Parameters.Add(New SqlParameter("@Email", mvarEmail))
                    .Parameters.Add(New SqlParameter("@MaxCount", mvarMaxCount))
                    .Parameters.Add(New SqlParameter("@Sygnatura", mvarSygnatura))
                    .Parameters.Add(New SqlParameter("@TypEwidencji", mvarTypEwidencji))
                    .Parameters.Add(New SqlParameter("@INet", mvarINet))
                    .Parameters.Add(New SqlParameter("@INetKod", mvarINetKod))
                End With
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As Data.DataRow)
        Dim lObjCRType As New CSimpleCr

        MyBase.FillObjectFromDb(lObjRow)

        ' This runs when the record is loaded without a parent, for example through New(Id): the
        ' owner is built on the same Db and filled from the row's IdLicenseOwner.
        If IsNothing(Parent) Then
            Parent = New CLicenseOwner(Db)
            Parent.Fill(CInt(lObjRow.Item("IdLicenseOwner")))
        End If
        mvarSymbol = lObjRow.Item("Symbol")
        mvarNip = lObjRow.Item("Nip")
        mvarMiejscowosc = lObjRow.Item("Miejscowosc")
        mvarUlica = lObjRow.Item("Ulica")
        mvarPoczta = lObjRow.Item("Poczta")
        mvarTelefon = lObjRow.Item("Telefon")
        mvarEmail = lObjRow.Item("Email")
        mvarMaxCount = lObjRow.Item("MaxCount")
        mvarSygnatura = lObjRow.Item("Sygnatura")
        mvarTypEwidencji = lObjRow.Item("TypEwidencji")
        mvarINetKod = lObjRow.Item("INetKod")
        mvarINet = lObjRow.Item("INet")
        ' IsRegistered signs MaxCount, so this first check uses the value just read from the row.
        If IsRegistered().BResult = False Then mvarMaxCount = 5
        ' The stored MaxCount survives only if both the owner and this record verify; otherwise it
        ' becomes 5, whatever the row held.
        If DirectCast(Parent, CLicenseOwner).IsRegistered().BResult = False Or
                IsRegistered().BResult = False Then mvarMaxCount = 5

        ' A fresh, unfilled collection makes the next read of Okresy load the periods of the
        ' record just filled.
        mvarOkresy = New COkresyEwidencji(Me)
    End Sub

    ''' <summary>
    ''' On delete, the period rows are cleared and saved before the record itself is removed. The
    ''' BResult test on a new CRet relies on that object's default result.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e

            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    Okresy.Clear()
                    lObjRet = Okresy.Save
                End If
        End Select

        Return lObjRet
    End Function

    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e

            ' Periods are saved after the record row is written, and Parent is reassigned to Me so
            ' they refer to this record.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    ' Reading Okresy here can trigger a load from the database. Save is skipped
                    ' when there are no items and no pending deletions.
                    If Okresy.Count > 0 Or Okresy.DeletedItems.Count > 0 Then
                        Okresy.Parent = Me
                        lObjRet = Okresy.Save
                    End If
                End If
        End Select

        Return lObjRet
    End Function

    Public Overrides Function ToText() As String
        Return Nazwa & ", " & Ulica
    End Function

    ''' <summary>
    ''' List item ids equal the enum values. A value outside the enum leaves the combo without a
    ''' selection after the Clear.
    ''' </summary>
    Friend Sub FillCboTypEwidencji(lObjCbo As ComboBox, lSelectedItem As eTypEwidencji)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Ewidencja księgowa oraz pozaksięgowa"))
        lObjCbo.Items.Add(New CListItem(1, "Ewidencja księgowa"))
        lObjCbo.Items.Add(New CListItem(2, "Pozaksięgowa ewidencja kosztów (dla małej wspólnoty)"))

        Select Case lSelectedItem
            Case eTypEwidencji.All
                lObjCbo.SelectedIndex = 0
            Case eTypEwidencji.Ksiegi
                lObjCbo.SelectedIndex = 1
            Case eTypEwidencji.Pozaksiegowa
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Reuses the main server and credentials and only swaps the database name. For example, Symbol
    ''' "ABC" and year 2024 give "PVKsiegi_ABC_2024", the same name that DatabaseNameSql produces.
    ''' </summary>
    Public Function GetLogOnInfo(lRok As Integer) As CLogOnInfo
        Dim lObjLogOn As New CLogOnInfo("")

        With lObjLogOn
            .ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
            .ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
            .DatabaseName = "PVKsiegi_" & Symbol & "_" & lRok
            .UserName = ObjApp.MainConfig.LogOnInfo.UserName
            .Password = ObjApp.MainConfig.LogOnInfo.Password
        End With

        Return lObjLogOn
    End Function

    ''' <summary>
    ''' Connects to "master", because the target database does not exist yet. It then creates the
    ''' database named Me(lIntRok) from SqlScript.xml in the application folder.
    ''' </summary>
    Friend Function CreateNewOkresEwidencji(lIntRok As Integer) As CRet
        Dim lObjDbTool As New CDatabaseTools
        Dim lObjRet As New CRet
        Dim lObjLogOn As New CLogOnInfo("")

        With lObjLogOn
            .ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
            .ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
            .DatabaseName = "master"
            .UserName = ObjApp.MainConfig.LogOnInfo.UserName
            .Password = ObjApp.MainConfig.LogOnInfo.Password
        End With

        lObjRet = lObjDbTool.CreateNewSqlDatabase(lObjLogOn, Me(lIntRok),
                                                  Application.StartupPath & "\SqlScript.xml")

        Return lObjRet
    End Function

    ''' <summary>
    ''' Verifies the stored Sygnatura against SignatureString using the key file user.key in the
    ''' application folder; the Boolean result is wrapped in a CRet.
    ''' </summary>
    Friend Function IsRegistered() As CRet
        Dim lObjCrMan As CCrManager
        Dim lBlnVerify As Boolean = False

        lObjCrMan = New CCrManager(Application.StartupPath & "\user.key")

        lBlnVerify = lObjCrMan.SignatureVerify(SignatureString(), Sygnatura)

        Return New CRet(lBlnVerify)
    End Function

    Friend Function SignatureString() As String
        ' The signed text is the owner's SignatureString, then the uppercase trimmed Symbol, then
        ' MaxCount padded to five digits (50 becomes "00050"). Changing Symbol or MaxCount
        ' therefore invalidates Sygnatura.
        SignatureString = CType(Parent, CLicenseOwner).SignatureString & Me.Symbol & Format(MaxCount, "00000")
    End Function

    Friend Function GetExistingDatabasesOkresy() As Specialized.StringCollection
        Dim lColOkresy As New Specialized.StringCollection
        Dim lTbDatabases As DataTable
        Dim lObjRow As DataRow
        Dim lStrRok As String

        ' Lists every database on the server that mvarDb is connected to.
        lTbDatabases = mvarDb.GetDataTableBySql("SELECT name FROM sys.databases")
        For Each lObjRow In lTbDatabases.Rows
            ' The name must start with "PVKsiegi_" plus Symbol plus "_", compared case-insensitively.
            ' The last four characters are read as the year, so "PVKsiegi_ABC_2023" gives
            ' "2023".
            If Left(UCase(lObjRow.Item("name")), Len("PVKsiegi_" & Symbol & "_")) = UCase("PVKsiegi_" & Symbol & "_") Then
                If IsNumeric(Right(lObjRow.Item("name"), 4)) Then
                    ' Only years above 2000 count, so a name ending in "1999" is skipped, and so
                    ' is one whose last four characters are not numeric.
                    If CInt(Right(lObjRow.Item("name"), 4)) > 2000 Then
                        lStrRok = Right(lObjRow.Item("name"), 4)
                        lColOkresy.Add(lStrRok)
                    End If
                End If
            End If
        Next

        Return lColOkresy
    End Function

    ''' <summary>
    ''' As the default property, Me(year) yields the database name for that year, as used by the
    ''' create and delete methods.
    ''' </summary>
    Friend Default ReadOnly Property DatabaseNameSql(ByVal lIntRok As Integer) As String
        Get
            DatabaseNameSql = "PVKsiegi_" & Symbol & "_" & lIntRok
        End Get
    End Property

    ''' <summary>
    ''' Periods are removed only from the in-memory collection and not saved here. The result is a
    ''' failure if any drop failed, and it carries the message of the last failure.
    ''' </summary>
    Friend Function DeleteDatabases() As CRet
        Dim lObjRet As New CRet
        Dim lObjDbRet As New CRet
        Dim lStrDbName As String = ""
        Dim lInt32Cnt As Integer
        Dim lInt32Skip As Integer = 0
        Dim lObjOkres As COkresEwidencji

        For lInt32Cnt = 0 To Okresy.Count - 1
            ' Each pass reads the first period whose drop has not failed. A successful drop,
            ' or a missing database, removes that period and shifts the rest down. The loop
            ' count is fixed when the loop starts.
            lObjOkres = Okresy(lInt32Skip)
            If Not IsNothing(lObjOkres) Then
                lStrDbName = Me(lObjOkres.Rok)
                lObjDbRet = mvarDb.ExistSqlDatabase(lStrDbName)
                If lObjDbRet.BResult Then
                    ' The name is bracket-quoted with any "]" doubled, so it is sent as a single
                    ' identifier.
                    lObjDbRet = mvarDb.ExecuteNonQuerySqlCommand("DROP DATABASE [" & Replace(lStrDbName, "]", "]]") & "]")
                    If lObjDbRet.BResult Then
                        Okresy.Remove(lObjOkres)
                    Else
                        lObjRet = New CRet(False, "Nie można usunąć roku księgowego " & lObjOkres.Rok)
                        lInt32Skip += 1
                    End If
                Else
                    ' A period whose database no longer exists is removed without attempting a
                    ' drop.
                    Okresy.Remove(lObjOkres)
                End If
            End If
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Handles only the first period of the given year. It drops that year's database if present,
    ''' removes the period and saves the collection. If no period matches, it returns a new CRet
    ''' unchanged, and on a failed drop the period is kept.
    ''' </summary>
    Friend Function DeleteOkresAndDatabase(lYear As Short) As CRet
        Dim lObjRet As New CRet
        Dim lObjDbRet As New CRet
        Dim lStrDbName As String = ""
        Dim lObjOkres As COkresEwidencji

        For Each lObjOkres In Okresy
            If lObjOkres.Rok = lYear Then
                lStrDbName = Me(lObjOkres.Rok)
                lObjDbRet = mvarDb.ExistSqlDatabase(lStrDbName)
                If lObjDbRet.BResult Then
                    lObjDbRet = mvarDb.ExecuteNonQuerySqlCommand("DROP DATABASE [" & Replace(lStrDbName, "]", "]]") & "]")
                    If lObjDbRet.BResult Then
                        Okresy.Remove(lObjOkres)
                        lObjRet = Okresy.Save()
                    Else
                        lObjRet = New CRet(False, "Nie można usunąć roku księgowego " & lObjOkres.Rok)
                    End If
                Else
                    Okresy.Remove(lObjOkres)
                    lObjRet = Okresy.Save()
                End If
                ' Leaving right after the match means enumeration never continues over a
                ' collection that was just modified.
                Exit For
            End If
        Next

        Return lObjRet
    End Function

#Region "Properties"

    ''' <summary>
    ''' Returns the raw value; MaxCountReg is the one that applies the registration check.
    ''' </summary>
    Friend Property MaxCount As Integer
        Get
            MaxCount = mvarMaxCount
        End Get
        Set(value As Integer)
            mvarMaxCount = value
        End Set
    End Property

    ''' <summary>
    ''' Re-verifies both signatures on every read and returns 5 unless both pass.
    ''' </summary>
    Friend ReadOnly Property MaxCountReg As Integer
        Get
            If DirectCast(Parent, CLicenseOwner).IsRegistered.BResult And IsRegistered.BResult Then
                MaxCountReg = mvarMaxCount
            Else
                MaxCountReg = 5
            End If
        End Get
    End Property

    Friend Property Sygnatura As String
        Get
            Sygnatura = mvarSygnatura
        End Get
        Set(value As String)
            mvarSygnatura = value
        End Set
    End Property

    Friend Property TypEwidencji As eTypEwidencji
        Get
            TypEwidencji = CType(mvarTypEwidencji, eTypEwidencji)
        End Get
        Set(value As eTypEwidencji)
            mvarTypEwidencji = value
        End Set
    End Property

    Friend Property Miejscowosc As String
        Get
            Miejscowosc = mvarMiejscowosc
        End Get
        Set(value As String)
            mvarMiejscowosc = value
        End Set
    End Property

    Friend Property Ulica As String
        Get
            Ulica = mvarUlica
        End Get
        Set(value As String)
            mvarUlica = value
        End Set
    End Property

    Friend Property Poczta As String
        Get
            Poczta = mvarPoczta
        End Get
        Set(value As String)
            mvarPoczta = value
        End Set
    End Property

    Friend Property Telefon As String
        Get
            Telefon = mvarTelefon
        End Get
        Set(value As String)
            mvarTelefon = value
        End Set
    End Property

    Friend Property Email As String
        Get
            Email = mvarEmail
        End Get
        Set(value As String)
            mvarEmail = value
        End Set
    End Property

    Friend Property Nip As String
        Get
            Nip = mvarNip
        End Get
        Set(value As String)
            mvarNip = value
        End Set
    End Property

    ''' <summary>
    ''' Both the getter and the setter uppercase and trim, so a value read raw from the database is
    ''' normalized when it is read.
    ''' </summary>
    Friend Property Symbol As String
        Get
            Symbol = UCase(Trim(mvarSymbol))
        End Get
        Set(value As String)
            mvarSymbol = UCase(Trim(value))
        End Set
    End Property

    Friend Property INetKod As String
        Get
            INetKod = mvarINetKod
        End Get
        Set(value As String)
            mvarINetKod = value
        End Set
    End Property


    Friend Property INet As CApp.YesNo
        Get
            INet = mvarINet
        End Get
        Set(value As CApp.YesNo)
            mvarINet = value
        End Set
    End Property

    Friend ReadOnly Property Okresy As COkresyEwidencji
        Get
            ' Fills the collection from the database on first access, and reuses it afterwards
            ' until it is replaced.
            If Not mvarOkresy.Filled Then mvarOkresy.FillCollection()
            Okresy = mvarOkresy
        End Get
    End Property

    Friend Property AktOkres As COkresEwidencji
        Get
            Return mvarAktOkres
        End Get
        Set(value As COkresEwidencji)
            mvarAktOkres = value
        End Set
    End Property

#End Region


End Class

Public Class CEwidencje
    Inherits CBaseDbCollection

#Region "Public interface"

    ''' <summary>
    ''' Db is taken from the main configuration, like the parameterless constructor of CEwidencja.
    ''' </summary>
    Friend Sub New(lObjParent As CLicenseOwner)
        MyBase.New(lObjParent)
        Db = Nothing
        Db = ObjApp.MainConfig.Db
    End Sub

    ''' <summary>
    ''' The base collection selects rows of tbEwidencje by this column.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdLicenseOwner"
        End Get
    End Property

    Protected Overrides Function InnerName() As String
        Return "CEwidencje"
    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbEwidencje"
    End Function

#End Region


    ''' <summary>
    ''' Passing the parent means the loaded item does not fetch its license owner again in
    ''' FillObjectFromDb.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDbObject As CBaseDbObject

        lObjDbObject = New CEwidencja(lObjParent)
        lObjDbObject.Fill(lIntId)
        Return lObjDbObject
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement,
                                                 ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjModul As CEwidencja

        ' Built through the parameterless constructor, so its Db comes from the main
        ' configuration.
        lObjModul = New CEwidencja
        lObjModul.FillObjectFromXml(lObjXmlElement)
        Return lObjModul
    End Function

    ''' <summary>
    ''' Returns the first record whose Symbol matches exactly, or Nothing. Symbol is stored
    ''' uppercase and trimmed, so an argument in lowercase or with spaces finds nothing.
    ''' </summary>
    Friend Default ReadOnly Property ItemBySymbolEwidencji(lStrSymbolEwidencji As String) As CEwidencja
        Get
            Dim lObjEwidencja As CEwidencja

            For Each lObjEwidencja In Me
                If lObjEwidencja.Symbol = lStrSymbolEwidencji Then
                    Return lObjEwidencja
                End If
            Next
            Return Nothing
        End Get
    End Property

    Friend ReadOnly Property ItemByNip(lStrNip As String) As CEwidencja
        Get
            Dim lObjEwidencja As CEwidencja

            For Each lObjEwidencja In Me
                ' Both sides are trimmed, but case and inner spaces must match. The first match
                ' wins.
                If Trim(lObjEwidencja.Nip) = Trim(lStrNip) Then
                    Return lObjEwidencja
                End If
            Next
            Return Nothing
        End Get
    End Property

    Friend ReadOnly Property ItemByKodElvonix(lStrKodElvonix As String) As CEwidencja
        Get
            Dim lObjEwidencja As CEwidencja

            For Each lObjEwidencja In Me
                ' Exact comparison with INetKod; returns the first match or Nothing.
                If lObjEwidencja.INetKod = lStrKodElvonix Then
                    Return lObjEwidencja
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Counts records per MaxCount under keys of the form "Do " + MaxCount. For example, three
    ''' records with 5 and one with 50 give "Do 5" = "3" and "Do 50" = "1"; the counts are stored as
    ''' strings and parsed with CInt on each increment.
    ''' </summary>
    Public Function ZestawienieIlosci() As Specialized.NameValueCollection
        Dim lColZestawienie As New Specialized.NameValueCollection
        Dim lObjEwidencja As CEwidencja

        For Each lObjEwidencja In Me
            If IsNothing(lColZestawienie("Do " & lObjEwidencja.MaxCount)) Then
                lColZestawienie.Add("Do " & lObjEwidencja.MaxCount, 1)
            Else
                lColZestawienie.Item("Do " & lObjEwidencja.MaxCount) = CInt(lColZestawienie.Item("Do " &
                                                                                           lObjEwidencja.MaxCount)) + 1
            End If
        Next

        Return lColZestawienie
    End Function

    ''' <summary>
    ''' Works like a bubble sort. Each pass finds the first record whose Symbol is greater than the
    ''' next one, moves it down and restarts the scan. The loop ends when a pass reaches the last
    ''' index without a move. For example, B, A, C becomes A, B, C, and the next pass finishes. This
    ''' relies on Index matching each item's position in the collection.
    ''' </summary>
    Public Function SortEwidencje() As CRet
        Dim lObjRet As New CRet
        Dim lBlnDone As Boolean = False
        Dim lInt32Cnt As Integer

        If Count > 1 Then
            lInt32Cnt = 0
            While Not lBlnDone
                For Each lObjEwidencja As CEwidencja In Me
                    If lObjEwidencja.Index = Count - 1 Then
                        lBlnDone = True
                    Else
                        If lObjEwidencja.Symbol > CType(Me.Item(lObjEwidencja.Index + 1), CEwidencja).Symbol Then
                            MoveItemDown(lObjEwidencja)
                            Exit For
                        End If
                    End If
                Next
            End While
        End If

        Return lObjRet
    End Function

End Class
