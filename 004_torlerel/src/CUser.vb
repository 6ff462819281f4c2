Imports System.Data.SqlClient

''' <summary>
''' A user of the ewidencja, one row of tbUsers, with the user's e-mail (SMTP) and KSeF settings,
''' security roles (tbUsersSecurityRoles, by UserId) and own settings (tbUsersConfigs, by UserId).
''' Haslo is held as plain text here and stored encrypted with CSimpleCr, as CDb.CheckUserSecurity
''' and CGlobalChanges read and write it. The roles and settings are saved with the user.
''' </summary>
Public Class CUser
    Inherits CBaseDbObjectItem

    Public Haslo As String = ""
    Public Nazwisko As String = ""
    Public Imie As String = ""
    Public Stanowisko As String = ""

    Public SmtpUserEmail As String = ""
    Public SmtpUserName As String = ""
    Public SmtpPassword As String = ""
    Public SmtpHost As String = ""
    Public SmtpBCCEmail As String = ""
    Public SmtpPort As Integer = 25
    Public SmtpAuthentication As CApp.YesNo = CApp.YesNo.Yes
    Public SmtpAutoStopka As CApp.YesNo = CApp.YesNo.Yes
    Public SmtpSsl As CApp.YesNo = CApp.YesNo.No
    Public SmtpStopka As String = ""

    ''' <summary>
    ''' How the KSeF module logs this user in, see FillCboKsefLoginType. 0 blocks the login.
    ''' </summary>
    Public KsefLoginType As Integer = 0
    Public KsefToken As String = ""
    Public KsefRefreshToken As String = ""
    Public KsefRefreshTokenValidUntil As Date = Now
    Public XadesPersonalCertName As String = ""

    ' Loaded on first use and dropped when the row is read again.
    Private mvarSecurityRoles As CUserSecurityRoles
    Private mvarConfig As CUserConfig

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        ' Filled here, not in the base, so the field initializers above do not undo it.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbUsers"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CUser"
    End Function

    Public Overrides Function FriendName() As String
        Return "Użytkownik programu"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Haslo")
        lTbFields.Add("Nazwisko")
        lTbFields.Add("Imie")
        lTbFields.Add("NazwiskoIImie")
        lTbFields.Add("Stanowisko")
        lTbFields.Add("SmtpUserEmail")
        lTbFields.Add("SmtpUserName")
        lTbFields.Add("SmtpPassword")
        lTbFields.Add("SmtpHost")
        lTbFields.Add("SmtpBCCEmail")
        lTbFields.Add("SmtpPort")
        lTbFields.Add("SmtpAuthentication")
        lTbFields.Add("SmtpAutoStopka")
        lTbFields.Add("SmtpSsl")
        lTbFields.Add("SmtpStopka")
        lTbFields.Add("KsefLoginType")
        lTbFields.Add("KsefToken")
        lTbFields.Add("KsefRefreshToken")
        lTbFields.Add("KsefRefreshTokenValidUntil")
        lTbFields.Add("XadesPersonalCertName")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Dim lObjCr As New CSimpleCr
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' EnCrypt gives Nothing for an empty password, which is stored as NULL.
                lObjCmd.Parameters.Add(New SqlParameter("@Haslo", SqlDbType.VarBinary)).Value = If(CObj(lObjCr.EnCrypt(Haslo)), DBNull.Value)
                lObjCmd.Parameters.Add(New SqlParameter("@Nazwisko", Nazwisko))
                lObjCmd.Parameters.Add(New SqlParameter("@Imie", Imie))
                lObjCmd.Parameters.Add(New SqlParameter("@NazwiskoIImie", NazwiskoIImie))
                lObjCmd.Parameters.Add(New SqlParameter("@Stanowisko", Stanowisko))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpUserEmail", SmtpUserEmail))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpUserName", SmtpUserName))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpPassword", SmtpPassword))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpHost", SmtpHost))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpBCCEmail", SmtpBCCEmail))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpPort", SmtpPort))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpAuthentication", SmtpAuthentication))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpAutoStopka", SmtpAutoStopka))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpSsl", SmtpSsl))
                lObjCmd.Parameters.Add(New SqlParameter("@SmtpStopka", SmtpStopka))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefLoginType", KsefLoginType))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefToken", KsefToken))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefRefreshToken", KsefRefreshToken))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefRefreshTokenValidUntil", KsefRefreshTokenValidUntil))
                lObjCmd.Parameters.Add(New SqlParameter("@XadesPersonalCertName", XadesPersonalCertName))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        Dim lObjCr As New CSimpleCr
        MyBase.FillObjectFromDb(lObjRow)
        If IsDBNull(lObjRow("Haslo")) Then
            Haslo = ""
        Else
            Haslo = lObjCr.DeCrypt(lObjRow("Haslo"))
        End If
        Nazwisko = lObjRow("Nazwisko")
        Imie = lObjRow("Imie")
        Stanowisko = lObjRow("Stanowisko")
        SmtpUserEmail = lObjRow("SmtpUserEmail")
        SmtpUserName = lObjRow("SmtpUserName")
        SmtpPassword = lObjRow("SmtpPassword")
        SmtpHost = lObjRow("SmtpHost")
        SmtpBCCEmail = lObjRow("SmtpBCCEmail")
        SmtpPort = lObjRow("SmtpPort")
        SmtpAuthentication = lObjRow("SmtpAuthentication")
        SmtpAutoStopka = lObjRow("SmtpAutoStopka")
        SmtpSsl = lObjRow("SmtpSsl")
        ' The only column of these that allows NULL.
        SmtpStopka = If(IsDBNull(lObjRow("SmtpStopka")), "", lObjRow("SmtpStopka"))
        KsefLoginType = lObjRow("KsefLoginType")
        KsefToken = lObjRow("KsefToken")
        KsefRefreshToken = lObjRow("KsefRefreshToken")
        KsefRefreshTokenValidUntil = lObjRow("KsefRefreshTokenValidUntil")
        XadesPersonalCertName = lObjRow("XadesPersonalCertName")

        mvarSecurityRoles = Nothing
        mvarConfig = Nothing
    End Sub

    ''' <summary>
    ''' Before the user row goes, its roles and settings are deleted.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        If e = SqlCommandType.SqlCommandTypeDelete Then
            SecurityRoles.Clear()
            lRet = SecurityRoles.Save()
            If lRet.BResult Then lRet = Config.Delete()
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Roles and settings are saved once the user row has its Id, and only when they were read.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        If e = SqlCommandType.SqlCommandTypeInsert Or e = SqlCommandType.SqlCommandTypeUpdate Then
            If Not IsNothing(mvarSecurityRoles) Then
                mvarSecurityRoles.Parent = Me
                lRet = mvarSecurityRoles.Save()
            End If
            If lRet.BResult And Not IsNothing(mvarConfig) Then lRet = mvarConfig.Save()
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Surname and first name as the lists of users show them (tbUsers.NazwiskoIImie).
    ''' </summary>
    Public ReadOnly Property NazwiskoIImie() As String
        Get
            Return Trim(Nazwisko & " " & Imie)
        End Get
    End Property

    ''' <summary>
    ''' The footer as HTML text, its line breaks as br tags.
    ''' </summary>
    Public ReadOnly Property SmtpStopkaAsHtml() As String
        Get
            Return System.Net.WebUtility.HtmlEncode(SmtpStopka).Replace(vbNewLine, "<br>")
        End Get
    End Property

    Public ReadOnly Property SecurityRoles() As CUserSecurityRoles
        Get
            If IsNothing(mvarSecurityRoles) Then
                mvarSecurityRoles = New CUserSecurityRoles(Me)
                mvarSecurityRoles.FillCollection()
            End If
            Return mvarSecurityRoles
        End Get
    End Property

    ''' <summary>
    ''' The user's settings row; a user without one gets new settings, stored on the next save.
    ''' </summary>
    Public ReadOnly Property Config() As CUserConfig
        Get
            If IsNothing(mvarConfig) Then
                mvarConfig = New CUserConfig(Me)
                If Id > 0 Then mvarConfig.FillByParent("UserId")
            End If
            Return mvarConfig
        End Get
    End Property

    ''' <summary>
    ''' The user's role of the given value. An administrator's role (RoleValue Admin) stands for
    ''' every role, since it allows everything (see CUserSecurityRole). Nothing when the user has
    ''' neither.
    ''' </summary>
    Public Function GetUserSecurityRole(ByVal lRoleValue As CSecurityRoles.eRoleValue) As CUserSecurityRole
        Dim lObjRet As CUserSecurityRole = Nothing
        For Each lObjRole As CUserSecurityRole In SecurityRoles
            If lObjRole.SecurityRole.RoleValue = CSecurityRoles.eRoleValue.Admin Then Return lObjRole
            If lObjRole.SecurityRole.RoleValue = lRoleValue Then lObjRet = lObjRole
        Next
        Return lObjRet
    End Function

    ''' <summary>
    ''' True when the user holds the role with the asked right (Any: the role alone) and scope
    ''' (AllUsers: over every user's records, OnlyThisUser: over the user's own only).
    ''' </summary>
    Public Function HaveSecurityRole(ByVal lRoleValue As CSecurityRoles.eRoleValue,
                                     Optional ByVal lRoleType As CUserSecurityRole.eRoleType = CUserSecurityRole.eRoleType.Any,
                                     Optional ByVal lRoleApply As CUserSecurityRole.eRoleApply = CUserSecurityRole.eRoleApply.Any) As Boolean
        Dim lObjRole As CUserSecurityRole = GetUserSecurityRole(lRoleValue)
        If IsNothing(lObjRole) Then Return False

        Select Case lRoleApply
            Case CUserSecurityRole.eRoleApply.AllUsers
                If lObjRole.AllUsers <> CApp.YesNo.Yes Then Return False
            Case CUserSecurityRole.eRoleApply.OnlyThisUser
                If lObjRole.AllUsers <> CApp.YesNo.No Then Return False
        End Select

        Select Case lRoleType
            Case CUserSecurityRole.eRoleType.AllowAll
                Return lObjRole.AllowAll = CApp.YesNo.Yes
            Case CUserSecurityRole.eRoleType.AllowView
                Return lObjRole.AllowView = CApp.YesNo.Yes
            Case CUserSecurityRole.eRoleType.AllowAdd
                Return lObjRole.AllowAdd = CApp.YesNo.Yes
            Case CUserSecurityRole.eRoleType.AllowUpdate
                Return lObjRole.AllowUpdate = CApp.YesNo.Yes
            Case CUserSecurityRole.eRoleType.AllowDelete
                Return lObjRole.AllowDelete = CApp.YesNo.Yes
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' The user's SMTP settings as a CSmtpConfig, a copy taken now.
    ''' </summary>
    Public ReadOnly Property SmtpConfig() As CSmtpConfig
        Get
            Dim lObjCfg As New CSmtpConfig
            lObjCfg.SmtpUserEmail = SmtpUserEmail
            lObjCfg.SmtpUserName = SmtpUserName
            lObjCfg.SmtpPassword = SmtpPassword
            lObjCfg.SmtpHost = SmtpHost
            lObjCfg.SmtpBCCEmail = SmtpBCCEmail
            lObjCfg.SmtpPort = SmtpPort
            lObjCfg.SmtpAuthentication = SmtpAuthentication
            lObjCfg.SmtpAutoStopka = SmtpAutoStopka
            lObjCfg.SmtpSsl = SmtpSsl
            Return lObjCfg
        End Get
    End Property

    Friend Function SmtpCfgIsOk() As CRet
        Return SmtpConfig.SmtpCfgIsOk()
    End Function

    ''' <summary>
    ''' The password as handed to the KSeF module: CSimpleCr-encrypted, then Base64.
    ''' </summary>
    Friend Function HasloAsBase64Crypted() As String
        Return New CSimpleCr().EncryptString(Haslo)
    End Function

    ''' <summary>
    ''' Items are added in value order 0, 1, 2, so SelectedIndex equals the value. Any other value
    ''' selects the first item, so one is always selected.
    ''' </summary>
    Friend Sub FillCboKsefLoginType(ByVal lObjCbo As ComboBox, ByVal lSelected As Integer)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak dostępu do Ksef"))
        lObjCbo.Items.Add(New CListItem(1, "Token"))
        lObjCbo.Items.Add(New CListItem(2, "Certyfikat kwalifikowany (XAdES)"))
        lObjCbo.SelectedIndex = If(lSelected >= 0 And lSelected < lObjCbo.Items.Count, lSelected, 0)
    End Sub

End Class
