' Core CApp members: enums shared across the application, session detection, application and
' resource information, file-name preparation, and access to configuration objects. MainConfig and
' Config are created lazily on first read and can be replaced through their setters. UserConfig
' and DataSystemowa go through CurrentUser, so they depend on the user the database object
' reports. A configuration check collects one error item per failed condition into a CRet whose
' BResult becomes False when any item was added.
Imports System.IO
Imports Net.Codecrete.QrCodeGenerator
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class CApp

    Public Enum EZakresOdbiorcow
        All = 0
        TylkoOdbiorcyWydrukow = 1
        TylkoOdbiorcyEmail = 2
    End Enum

    ''' <summary>
    ''' The numeric values matter because they are concatenated into SQL filters, for example
    ''' 'RachunkiWirt = 1' for Yes.
    ''' </summary>
    Public Enum YesNo
        Yes = 1
        No = 0
    End Enum

    Public Enum eImportDecimalFieldType
        Przecinek = 0
        Kropka = 1
        KwotaWGroszach = 2
        None = 3
    End Enum

    Public Enum eImportFieldType
        eString = 0
        eMoney = 1
        eDecimal = 2
        eDate = 3
        eInteger = 4
    End Enum

    Public Enum eSessionType
        ComputerSession = 0
        TerminalSession = 1
    End Enum

    ''' <summary>
    ''' Auto is 0, while Wn and Ma reuse the WnMa signs, -1 and +1.
    ''' </summary>
    Public Enum eTypRozrachunku
        Auto = 0
        Wn = -1
        Ma = 1
    End Enum

    ''' <summary>
    ''' True only when the product major version is 14 or higher, the process runs in a
    ''' terminal-server session, and the Windows user name, upper-cased through UCase, is HELPDESK.
    ''' </summary>
    Friend ReadOnly Property IsServiceSession() As Boolean
        Get
            Dim lRet As Boolean
            lRet = False
            If CInt(Left(Application.ProductVersion, 2)) >= 14 Then
                If Me.SessionType = eSessionType.TerminalSession And UCase(System.Windows.Forms.SystemInformation.UserName) = "HELPDESK" Then
                    lRet = True
                End If
            End If
            IsServiceSession = lRet
        End Get
    End Property

    Friend ReadOnly Property SessionType() As eSessionType
        Get
            If SystemInformation.TerminalServerSession = True Then
                SessionType = eSessionType.TerminalSession
            Else
                SessionType = eSessionType.ComputerSession
            End If
        End Get
    End Property

    Friend ReadOnly Property AppRegistryKey() As String
        Get
            ' Registry subkey path built from the assembly's company and product names, without a
            ' hive.
            AppRegistryKey = "SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName
        End Get
    End Property

    Friend Function AppInfo() As String
        AppInfo = Application.ProductName & " " & Application.ProductVersion & " (" & Application.CompanyName & ", 00-001 Miasto, ul. Przykładowa 1, www.vendor.example)"
    End Function

    ''' <summary>
    ''' Returns the object stored under lStrResourceName in '&lt;assembly
    ''' name&gt;.&lt;lStrResFileName&gt;': Nothing for an unknown name, and also Nothing when the
    ''' lookup throws.
    ''' </summary>
    Friend Function LoadResource(ByVal lStrResFileName As String, ByVal lStrResourceName As String) As Object
        Try
            Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim lStrAssemblyName As String = lAssembly.GetName().Name
            Dim lResourceManager As New Resources.ResourceManager(lStrAssemblyName & "." & lStrResFileName, lAssembly)
            Return lResourceManager.GetObject(lStrResourceName)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A missing resource gives a Nothing stream, StreamReader then throws, and the catch returns
    ''' the empty string the function started with.
    ''' </summary>
    Public Function LoadResourceFile(ByVal lResTextFileName As String) As String
        Const lSubName As String = "LoadResourceFile"
        Dim lStrAssemblyName As String
        Dim lStrTekst As String = ""
        Try
            Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            lStrAssemblyName = lAssembly.GetName().Name
            Using lStream As IO.Stream = lAssembly.GetManifestResourceStream(lStrAssemblyName & "." & lResTextFileName)
                Using lReader As New IO.StreamReader(lStream)
                    lStrTekst = lReader.ReadToEnd
                End Using
            End Using
            LoadResourceFile = lStrTekst
        Catch ex As Exception
            LoadResourceFile = lStrTekst
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Returns the WinForms DateTimePicker upper limit (31 December 9998), not Date.MaxValue.
    ''' </summary>
    Public Shared Function MaxDate() As Date
        MaxDate = System.Windows.Forms.DateTimePicker.MaximumDateTime
    End Function


    ''' <summary>
    ''' The default Date, 1 January 0001 at 00:00, which equals Date.MinValue; comparing against it
    ''' detects an unset date.
    ''' </summary>
    Public Shared ReadOnly Property EmptyDate() As Date
        Get
            Dim lDate As Date = Nothing
            EmptyDate = lDate
        End Get
    End Property


#Region "NazwaPliku"

    ''' <summary>
    ''' Turns text into a file-name fragment by mapping spaces, path separators, punctuation, dots,
    ''' hyphens and CRLF to '_'; a lone CR or LF is left as is. A final single pass then turns '__'
    ''' into '_'. Because Replace works once from left to right, 'a - b' becomes 'a___b' and then
    ''' 'a__b', and 'Faktura 1/2024.pdf' gives 'Faktura_1_2024_pdf'.
    ''' </summary>
    Public Shared Function PrepareFileNameAndPath(ByVal lStrString As String) As String
        Dim lStrNazwa As String = ""
        lStrNazwa = lStrString
        lStrNazwa = lStrNazwa.Replace(" ", "_")
        lStrNazwa = lStrNazwa.Replace("\", "_")
        lStrNazwa = lStrNazwa.Replace("/", "_")
        lStrNazwa = lStrNazwa.Replace(":", "_")
        lStrNazwa = lStrNazwa.Replace(";", "_")
        lStrNazwa = lStrNazwa.Replace("?", "_")
        lStrNazwa = lStrNazwa.Replace("*", "_")
        lStrNazwa = lStrNazwa.Replace("%", "_")
        lStrNazwa = lStrNazwa.Replace("|", "_")
        lStrNazwa = lStrNazwa.Replace("""", "_")
        lStrNazwa = lStrNazwa.Replace("'", "_")
        lStrNazwa = lStrNazwa.Replace("<", "_")
        lStrNazwa = lStrNazwa.Replace(">", "_")
        lStrNazwa = lStrNazwa.Replace(".", "_")
        lStrNazwa = lStrNazwa.Replace("-", "_")
        lStrNazwa = lStrNazwa.Replace(vbCrLf, "_")
        lStrNazwa = lStrNazwa.Replace("__", "_")
        Return lStrNazwa
    End Function

#End Region

#Region "Elvonix"

    ''' <summary>
    ''' Adds one error item per failed check: the license owner's internet code must be three
    ''' numeric characters, the service name must be non-blank, and the last three characters of
    ''' Ewidencja.Symbol must equal Ewidencja.INetKod, so 'ABC042' with '042' passes. With no items,
    ''' BResult keeps the CRet's default.
    ''' </summary>
    Public ReadOnly Property IsElvonixConfig() As CRet
        Get
            Dim lObjRet As New CRet
            If Not (IsNumeric(Me.LicenseOwner.INetKod) And Len(Me.LicenseOwner.INetKod) = 3) Then
                lObjRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Internetowy kod dostępu nie jest prawidłowy!")
            End If
            If Trim(Me.LicenseOwner.INetServiceName) = "" Then
                lObjRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Adres usługi do aktualizacji ELVONIX nie jest prawidłowy!")
            End If
            If Not (Right(Me.Ewidencja.Symbol, 3) = Me.Ewidencja.INetKod) Then
                lObjRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Internetowy kod ewidencji nie jest prawidłowy!")
            End If
            If lObjRet.InfoItems.Count > 0 Then
                lObjRet.BResult = False
            End If
            Return lObjRet
        End Get
    End Property
#End Region

#Region "Config"

    ''' <summary>
    ''' Returns a new CRet with nothing added, so callers always receive no remarks.
    ''' </summary>
    Public Function GetUwagiDoKonfiguracji() As CRet
        Dim lObjRet As New CRet
        Return lObjRet
    End Function

    ''' <summary>
    ''' Created without Db on first read; setting Nothing makes the next read create a new one.
    ''' LicenseOwner reads through this property.
    ''' </summary>
    Friend Property MainConfig() As CMainConfig
        Get
            Dim lRet As CRet = Nothing
            If IsNothing(mvarMainConfig) Then
                mvarMainConfig = New CMainConfig
            End If
            MainConfig = mvarMainConfig
        End Get
        Set(ByVal value As CMainConfig)
            mvarMainConfig = value
        End Set
    End Property

    ''' <summary>
    ''' No cache: every read goes to CurrentUser.Config, so it follows whichever user the database
    ''' object reports.
    ''' </summary>
    Friend ReadOnly Property UserConfig() As CUserConfig
        Get
            UserConfig = Me.CurrentUser.Config
        End Get
    End Property

    ''' <summary>
    ''' Created on first read with the Db of that moment; that instance stays until the setter
    ''' replaces it.
    ''' </summary>
    Friend Property Config() As CGlobalConfig
        Get
            If IsNothing(mvarConfig) Then
                mvarConfig = New CGlobalConfig(Me.Db)
            End If
            Config = mvarConfig
        End Get
        Set(ByVal vData As CGlobalConfig)
            mvarConfig = vData
        End Set
    End Property

#End Region

#Region "DataSystemowa"
    ''' <summary>
    ''' Stored on the current user's config, so each user keeps a separate system date, and setting
    ''' it writes straight through to that config.
    ''' </summary>
    Friend Property DataSystemowa() As Date
        Get
            DataSystemowa = CurrentUser.Config.DataSystemowa
        End Get
        Set(ByVal value As Date)
            CurrentUser.Config.DataSystemowa = value
        End Set
    End Property
#End Region


End Class
