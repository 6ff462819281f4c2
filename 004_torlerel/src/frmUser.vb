''' <summary>
''' Edits a CUser held in the inherited Item. PVFillForm copies the user's fields into the controls,
''' and PVFillObject copies them back, turning CApp.YesNo values into check box states and back
''' again. PVKlawisze runs PVValidateForm and uses its result to enable BtOk and BtSave. It also
''' enables or shows the Admin-only controls according to the current user's roles. A roles sub-form
''' is opened on the user's SecurityRoles and its reference is dropped when that form reports
''' closing.
''' </summary>
Public NotInheritable Class frmUser
    Inherits frmBaseDbItem

    ''' <summary>
    ''' WithEvents lets fUserRoles_PVFormEvent receive the sub-form's events. The field is
    ''' reassigned on each BtRoles click and set to Nothing on close.
    ''' </summary>
    Private WithEvents fUserRoles As frmUserSecurityRoles

    Protected Overrides Sub PVFillForm()
        Dim Usr As CUser
        Usr = Item
        Me.Text = Usr.FriendName
        TxtNazwa.Text = Usr.Nazwa
        TxtNazwisko.Text = Usr.Nazwisko
        TxtImie.Text = Usr.Imie
        TxtStanowisko.Text = Usr.Stanowisko
        TxtHaslo01.Text = Usr.Haslo
        ' Both Haslo boxes get the same value, so the match check in PVValidateForm passes until
        ' one of them is edited.
        TxtHaslo02.Text = Usr.Haslo
        TxtOpis.Text = Usr.Opis
        TxtSmtpBCCEmail.Text = Usr.SmtpBCCEmail
        TxtSmtpHost.Text = Usr.SmtpHost
        TxtSmtpPassword.Text = Usr.SmtpPassword
        TxtSmtpPort.Text = Usr.SmtpPort
        TxtSmtpUserEmail.Text = Usr.SmtpUserEmail
        TxtStopka.Text = Usr.SmtpStopka
        TxtSmtpUserName.Text = Usr.SmtpUserName
        ChkSmtpAuthentication.Checked = Usr.SmtpAuthentication = CApp.YesNo.Yes
        ChkSmtpAutoStopka.Checked = Usr.SmtpAutoStopka = CApp.YesNo.Yes
        ChkSsl.Checked = Usr.SmtpSsl = CApp.YesNo.Yes

        ' The group is only disabled here, never re-enabled. SMTP settings are locked when the
        ' license owner lacks SmtpClient or is not registered.
        If ObjApp.LicenseOwner.SmtpClient = CApp.YesNo.No Or ObjApp.LicenseOwner.IsRegistered.BResult = False Then
            Me.GBoxSmtpCfg.Enabled = False
        End If

        Usr.FillCboKsefLoginType(CboKsefLoginType, Usr.KsefLoginType)

        TxtKsefToken.Text = Usr.KsefToken
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Usr As CUser
        Usr = Item
        Usr.Nazwa = TxtNazwa.Text
        Usr.Nazwisko = TxtNazwisko.Text
        Usr.Imie = TxtImie.Text
        Usr.Stanowisko = TxtStanowisko.Text
        Usr.Haslo = TxtHaslo01.Text
        Usr.Opis = TxtOpis.Text
        Usr.SmtpBCCEmail = TxtSmtpBCCEmail.Text
        Usr.SmtpHost = TxtSmtpHost.Text
        Usr.SmtpPassword = TxtSmtpPassword.Text
        ' CInt relies on PVValidateForm rejecting a non-numeric port, which keeps BtOk and BtSave
        ' disabled through PVKlawisze.
        Usr.SmtpPort = CInt(TxtSmtpPort.Text)
        Usr.SmtpUserEmail = TxtSmtpUserEmail.Text
        Usr.SmtpUserName = TxtSmtpUserName.Text
        Usr.SmtpStopka = TxtStopka.Text
        Usr.SmtpAuthentication = IIf(ChkSmtpAuthentication.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        Usr.SmtpAutoStopka = IIf(ChkSmtpAutoStopka.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        Usr.SmtpSsl = IIf(ChkSsl.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

        Usr.KsefLoginType = CType(CboKsefLoginType.SelectedItem, CListItem).Id
        Usr.KsefToken = TxtKsefToken.Text
        ' Each save clears the refresh token and sets its validity to the current time, whether or
        ' not the KSeF fields changed.
        Usr.KsefRefreshToken = ""
        Usr.KsefRefreshTokenValidUntil = Now()
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim bSt As Boolean
        Dim Usr As CUser
        Usr = Item
        bSt = PVValidateForm().BResult
        ' UCase makes the check case-insensitive, so "Admin" and "admin" both lock the name and
        ' disable BtRoles.
        If UCase(Usr.Nazwa) = "ADMIN" Then
            TxtNazwa.Enabled = False
        End If
        Me.BtRoles.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) And (UCase(Usr.Nazwa) <> "ADMIN")

        Me.CboKsefLoginType.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        Me.TxtKsefToken.Visible = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        ' The token box is editable only for login type Id 1, the same case in which
        ' PVValidateForm requires a token.
        Me.TxtKsefToken.Enabled = (CType(CboKsefLoginType.SelectedItem, CListItem).Id = 1)

        Me.BtOk.Enabled = bSt
        Me.BtSave.Enabled = bSt
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bVal As Boolean
        bVal = True
        If Trim(Me.TxtNazwa.Text) = "" Then
            bVal = False
        End If
        If Me.TxtNazwa.Text.IndexOf(":") >= 0 Then
            bVal = False
        End If
        ' The comparison is trimmed, so "ab " and "ab" count as matching.
        If (Trim(Me.TxtHaslo01.Text) = "" Or Trim(Me.TxtHaslo02.Text) = "") Or Not (Trim(Me.TxtHaslo01.Text) = Trim(Me.TxtHaslo02.Text)) Then
            bVal = False
        End If

        If Not IsNumeric(TxtSmtpPort.Text) Then
            bVal = False
        End If

        ' An empty TxtStopka fails only while ChkSmtpAutoStopka is checked. The click handler
        ' below re-runs PVKlawisze so the buttons follow the box.
        If (ChkSmtpAutoStopka.Checked And TxtStopka.Text = "") Then
            bVal = False
        End If
        If (CType(CboKsefLoginType.SelectedItem, CListItem).Id = 1 And TxtKsefToken.Text = "") Then
            bVal = False
        End If
        Return New CRet(bVal)
    End Function

    Private Sub BtRoles_Click(sender As Object, e As EventArgs) Handles BtRoles.Click
        Dim Usr As CUser
        Usr = Item
        fUserRoles = New frmUserSecurityRoles
        fUserRoles.Item = Usr.SecurityRoles
        Me.fUserRoles.Show()
        Me.fUserRoles.PVSetFocus("DEFAULT")
    End Sub

    Private Sub fUserRoles_PVFormEvent(sender As Form, e As CFormEvent) Handles fUserRoles.PVFormEvent
        Select Case e.Event
            ' OK needs no handling here, and the sub-form stays referenced until CLOSE arrives.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fUserRoles = Nothing
        End Select
    End Sub

    Private Sub ChkSmtpAutoStopka_Click(sender As Object, e As EventArgs) Handles ChkSmtpAutoStopka.Click
        PVKlawisze()
    End Sub

End Class
