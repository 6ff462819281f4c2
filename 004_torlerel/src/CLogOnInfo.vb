' Holds the SQL Server logon settings for one named section, loads and saves them under a
' per-section registry key, and builds connection strings from them. The password is kept in
' mvarPassword only in its encrypted, Base64-encoded form. The Password property decrypts on read
' and encrypts on write. Load and Save move that encrypted text to and from the registry
' unchanged. Each constructor calls Load last, so for a non-empty section any value found in the
' registry replaces the one passed in.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Public Class CLogOnInfo
    Private mvarUserName As String = "admin"
    Private mvarPassword As String = EncryptString("admin")
    Private mvarServerName As String = "PV"
    Private mvarDatabaseName As String = ""
    Private mvarComputerName As String = System.Windows.Forms.SystemInformation.ComputerName
    Private mvarSectionName As String = ""
    ''' <summary>
    ''' All loads and saves go through this one CRegistry instance, opened on the current-user tree.
    ''' </summary>
    Private ObjRegistry As New CRegistry(CRegistry.eRegistryTree.CurrenUser)
    Private mvarSubKey As String = ""

    Public Enum eRegistryKey
        CurrentUser = 1
        LocalMachine = 2
    End Enum

    ''' <summary>
    ''' Settings of no section: the defaults, nothing read from the registry.
    ''' </summary>
    Friend Sub New()
        Me.New("")
    End Sub

    Friend Sub New(ByVal lStrSectionName As String)
        mvarSectionName = lStrSectionName
        ' For example, section Src gives SOFTWARE\<company>\<product>\Src, with company and
        ' product taken from the application's assembly attributes.
        mvarSubKey = "SOFTWARE\" & _
                        System.Windows.Forms.Application.CompanyName & "\" & _
                        System.Windows.Forms.Application.ProductName & "\" & mvarSectionName
        Call Load()
    End Sub

    Friend Sub New(ByVal lStrSectionName As String, _
                    ByVal lStrServerName As String, ByVal lStrDatabaseName As String)
        ' Trace for New("Src","SRV","Db"): Load runs inside New("Src"), then server and database
        ' are set, then Load runs again with those values as defaults, so the arguments survive
        ' only where the registry has no stored value.
        Me.New(lStrSectionName)
        mvarServerName = lStrServerName
        mvarDatabaseName = lStrDatabaseName
        Call Load()
    End Sub

    Friend Sub New(ByVal lStrSectionName As String, _
                    ByVal lStrServerName As String, ByVal lStrDatabaseName As String, _
                    ByVal lStrUserName As String, ByVal lStrPassword As String)
        Me.New(lStrSectionName, lStrServerName, lStrDatabaseName)
        mvarUserName = lStrUserName
        ' Set through the property so the plain password is encrypted before it is stored.
        Me.Password = lStrPassword
        Call Load()
    End Sub

    Friend Sub Load()

        ' With an empty section nothing is read, so defaults and constructor arguments stand.
        If Not (mvarSectionName = "") Then
            Me.ComputerName = ObjRegistry.GetKeyValue(mvarSubKey, "Computer", Me.ComputerName)
            Me.ServerName = ObjRegistry.GetKeyValue(mvarSubKey, "Server", Me.ServerName)
            Me.DatabaseName = ObjRegistry.GetKeyValue(mvarSubKey, "Database", Me.DatabaseName)
            Me.UserName = ObjRegistry.GetKeyValue(mvarSubKey, "UserId", Me.UserName)
            ' Read into the field rather than the property because the registry holds the already
            ' encrypted text.
            mvarPassword = ObjRegistry.GetKeyValue(mvarSubKey, "Password", mvarPassword)
        End If

    End Sub

    Friend Sub Save()
        ObjRegistry.SetKeyValue(mvarSubKey, "UserId", Me.UserName, RegistryValueKind.String)
        ObjRegistry.SetKeyValue(mvarSubKey, "Database", Me.DatabaseName, RegistryValueKind.String)
        ObjRegistry.SetKeyValue(mvarSubKey, "Server", Me.ServerName, RegistryValueKind.String)
        ObjRegistry.SetKeyValue(mvarSubKey, "Computer", Me.ComputerName, RegistryValueKind.String)
        ObjRegistry.SetKeyValue(mvarSubKey, "Password", mvarPassword, RegistryValueKind.String)
    End Sub

    ''' <summary>
    ''' Uses the decrypted password and a named-instance source, e.g. computer PC1 and server SQL
    ''' give data source=PC1\SQL.
    ''' </summary>
    Friend Function GetUserConnectionString() As String
        Return "user id=" & UserName & ";password=" & Password & _
                ";initial catalog=" & DatabaseName & ";data source=" & GetSqlServerName() & ";Connect Timeout=15"
    End Function

    Friend Function GetSqlServerName() As String
        Return ComputerName & "\" & ServerName
    End Function

    ''' <summary>
    ''' Same credentials, but connects to the master catalog, so it does not depend on DatabaseName.
    ''' </summary>
    Friend Function GetAdminConnectionString() As String
        Return "user id=" & UserName & ";password=" & Password & ";initial catalog=master;data source=" & GetSqlServerName() & ";Connect Timeout=15"
    End Function

    Friend Property UserName() As String
        Get
            Return mvarUserName
        End Get
        Set(ByVal value As String)
            mvarUserName = Trim(value)
        End Set
    End Property

    Friend Property ComputerName() As String
        Get
            Return mvarComputerName
        End Get
        Set(ByVal value As String)
            mvarComputerName = Trim(value)
        End Set
    End Property


    Friend Property Password() As String
        Get
            Return DecryptString(mvarPassword)
        End Get
        Set(ByVal value As String)
            mvarPassword = Trim(EncryptString(value))
        End Set
    End Property

    Friend Property ServerName() As String
        Get
            Return mvarServerName
        End Get
        Set(ByVal value As String)
            mvarServerName = UCase(Trim(value))
        End Set
    End Property

    Friend Property DatabaseName() As String
        Get
            Return mvarDatabaseName
        End Get
        Set(ByVal value As String)
            mvarDatabaseName = Trim(value)
        End Set
    End Property

    ''' <summary>
    ''' Base64-encodes the CSimpleCr output so it fits a string registry value; any exception yields
    ''' an empty string.
    ''' </summary>
    Friend Function EncryptString(lStr As String) As String
        Dim lObjSimpleCr As New CSimpleCr
        Dim lStrResult As String = ""

        Try

            lStrResult = Convert.ToBase64String(lObjSimpleCr.EnCrypt(lStr))

        Catch ex As Exception

        End Try

        Return lStrResult

    End Function

    ''' <summary>
    ''' Reverses EncryptString; input that is not valid Base64 or fails to decrypt yields an empty
    ''' string instead of an error.
    ''' </summary>
    Friend Function DecryptString(lStr As String) As String
        Dim lObjSimpleCr As New CSimpleCr
        Dim lStrResult As String = ""


        Try


            lStrResult = lObjSimpleCr.DeCrypt(Convert.FromBase64String(lStr))


        Catch ex As Exception

        End Try


        Return lStrResult

    End Function

End Class
