' Backs the main window: it confirms closing, sets which menus and items show for the current
' user, open ledger (Ewidencja) and license owner, and reacts to events from the login, database,
' import, period, config and filter dialogs. PrepareMenu is the central step. It runs after a
' successful login with no ledger open and after every ZmianaEwidencji event, so menu state
' follows logins and ledger changes. Most filter handlers share one path: the WithEvents dialog
' reference is cleared, and on OK the event's Item becomes the Filtr of a list form held by
' ObjApp, which is then shown and filled. The period, config and report dialogs clear their
' reference only on their CLOSE event.
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports CrystalDecisions.CrystalReports.Engine

Imports Ksiegowosc.CExplorerBar
Imports KsiegowoscTools.COptimaTools
Imports Ksiegowosc.CRegKomp

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Main form events"

    ''' <summary>
    ''' Up to two prompts run in order. First comes the KSeF check, then either the background-mail
    ''' warning or the plain confirmation. Answering Yes to the KSeF prompt does not skip the second
    ''' prompt, so a user can be asked twice. Any No sets e.Cancel and the form stays open.
    ''' </summary>
    Private Sub FrmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' The returned BResult decides whether the KSeF warning appears, and Item(0) supplies the
        ' text placed before the question.
        Dim lRet As CRet = CKsefTools.SaDokumentyKsefBezNumeruKsef(ObjApp)

        If lRet.BResult Then
            ' DefaultButton2 makes No the default button, so pressing Enter keeps the program
            ' open.
            If MsgBox(lRet.Item(0) & " Czy na pewno chcesz zamknąć program?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Dokumenty Ksef") = MsgBoxResult.No Then
                e.Cancel = True
                ' Leaving here keeps the later prompts from asking again once closing has already
                ' been cancelled.
                Exit Sub
            End If
        End If

        ' A Nothing ObjSmtpTools and an idle one both lead to the same plain confirmation.
        If Not IsNothing(ObjSmtpTools) Then
            If ObjSmtpTools.InProgressAsync Then
                ' Only this branch can stop work: on Yes the background send is stopped before the
                ' form is allowed to close.
                If MsgBox("Uwaga! W tle trwa wysyłanie wiadomości e-mail. Zamknięcie programu spowoduje przerwanie wysyłania wiadomości! " & vbNewLine & vbNewLine & "Czy na pewno chcesz zamknąć program?",
                MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Wyjście") = MsgBoxResult.No Then
                    e.Cancel = True
                Else
                    If Not IsNothing(ObjSmtpTools) Then
                        If ObjSmtpTools.InProgressAsync Then
                            ' e.Cancel stays False here, so the close continues after the send is
                            ' stopped.
                            ObjSmtpTools.StopAsync()
                        End If
                    End If
                End If
            Else
                If MsgBox("Zamknąć program ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
                "Wyjście") = MsgBoxResult.No Then

                    e.Cancel = True
                End If

            End If
        Else
            If MsgBox("Zamknąć program ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
           "Wyjście") = MsgBoxResult.No Then

                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes every MDI child except the one named frmElvonixSendDialog, which stays open. Returns
    ''' False if any Close throws, and children closed before the exception stay closed.
    ''' </summary>
    Private Function CloseAllChildForms() As Boolean
        Dim fChild As Form
        Try
            ' MdiChildren returns an array, so closing a child inside the loop does not change the
            ' sequence being walked.
            For Each fChild In MdiChildren
                ' The match on Form.Name is exact and case-sensitive.
                If fChild.Name <> "frmElvonixSendDialog" Then
                    fChild.Close()
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Prepares menus & toolbar"
    '--------------------------------------------------------------------------------
    '   PrepareMenus
    '--------------------------------------------------------------------------------
    Friend Sub PrepareMenu()
        '--------------------------------------------------------------------------------
        Dim lObjUser As CUser
        ' A Nothing ledger means no ledger is open. Many items below switch on this, splitting
        ' into start-screen items and in-ledger items.
        Dim lObjEwidencja As CEwidencja
        '
        lObjUser = ObjApp.Db.CurrentUser
        lObjEwidencja = ObjApp.Ewidencja
        '
        If Not IsNothing(lObjEwidencja) Then
            ' The title shows the ledger's Nazwa and Ulica only while a ledger is open.
            Me.Text = Application.ProductName & " (" & lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica & ")"
        Else
            Me.Text = Application.ProductName
        End If

        '1. Menu "Program":
        MnuMainProgram.Visible = True
        ' Login is enabled only when no ledger is open and a user object exists with an empty
        ' Nazwa. The AndAlso inside the parentheses keeps a Nothing user from being read, and that
        ' case gives False.
        CtxMnuProgramLogin.Enabled = IsNothing(lObjEwidencja) And (Not IsNothing(lObjUser) AndAlso lObjUser.Nazwa = "")
        ' Logout is the mirror case: a user with a non-empty Nazwa.
        CtxMnuProgramLogout.Enabled = (Not IsNothing(lObjUser)) AndAlso lObjUser.Nazwa <> ""
        CtxMnuProgramPvRegister.Visible = mvarRegVisible

        ' Set outside the user check, so it follows the license owner even when no user object
        ' exists.
        CtxMnuKsiegiSprKrs.Visible = ObjApp.LicenseOwner.IsSFKrs

        '4. Menu "Ustawienia":
        CtxMnuUstawieniaPVRegister.Visible = False

        'Menu Pomoc

        MnuMainPomoc.Visible = True

        ' Role checks run only when a user object exists. Otherwise the Else branch hides the
        ' role-driven items, and the Program and Pomoc menus keep the visibility set above.
        If Not IsNothing(lObjUser) Then
            CtxMnuProgramBackup.Visible = Not IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TworzenieKopii, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            CtxMnuProgramBackupAll.Visible = Not IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TworzenieKopii, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            ' Whole-database backup, restore and the version check belong to the start screen.
            ' They need no open ledger and the Ustawienia role.
            CtxMnuProgramBackupAllDB.Visible = IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            CtxMnuProgramRestore.Visible = IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            CtxMnuProgramRestoreAll.Visible = IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            CtxMnuProgramChkDbVersion.Visible = IsNothing(lObjEwidencja) AndAlso lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)

            ' The separator follows only the Backup and Restore items. The other backup items and
            ' the version check do not affect it.
            CtxMnuProgramSep02.Visible = (CtxMnuProgramBackup.Visible Or CtxMnuProgramRestore.Visible)
            ' Top-level menus test the AllowView role type, while the backup items above accept
            ' any role type.
            MnuMainEwidencja.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuEwidencja, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)


            MnuMainSprzedazMagazyn.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuSprzedazMagazyn, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)

            MnuMainDzialCzlonkowski.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)


            MnuMainSekretariat.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuSekretariat, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)

            'Menu Moje

            MnuMainMoje.Visible = Not IsNothing(lObjEwidencja)


            'Dzial Czynszowy

            MnuMainCzynsze.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuCzynsze, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)

            ' The EwPoza menu is hidden for every logged-in user.
            MnuMainEwPoza.Visible = False
            '
            MnuMainKsiegi.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuKsiegi, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) And
                (Not IsNothing(ObjApp.Ewidencja) AndAlso ObjApp.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa)


            ' Ksiegi needs its role and an open ledger whose type is not Pozaksiegowa. Its
            ' all-ledger KSeF items are set only when it shows, and otherwise they keep their
            ' earlier values inside the hidden menu.
            If MnuMainKsiegi.Visible Then
                ' The all-ledger KSeF items need more than three ledgers under the license owner.
                ' With 4 ledgers and the KsefDokumentyKsef role they show, and with 3 they stay
                ' hidden. Because of And, the role check runs even when the count fails.
                Dim lVisi As Boolean = (ObjApp.LicenseOwner.Ewidencje.Count > 3) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)

                CtxMnuKsiegiKsefSep01.Visible = lVisi
                CtxMnuKsiegiKsefNieZatwAllEw.Visible = lVisi
                CtxMnuKsiegiKsefKsiegiNieAllEw.Visible = lVisi

                ' The separator and the read-all item also need the KsefReadAllEw role, on top of
                ' lVisi.
                CtxMnuKsiegiKsefSep02.Visible = lVisi And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefReadAllEw, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
                CtxMnuKsiegiKsefReadAllEw.Visible = lVisi And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefReadAllEw, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
            End If

            ' Fixed assets and cash follow the same ledger-type rule as Ksiegi.
            MnuMainSrodkiTrwale.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuSrodkiTrwale, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) And
                (Not IsNothing(ObjApp.Ewidencja) AndAlso ObjApp.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa)
            MnuMainKasa.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuKasa, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) And
                (Not IsNothing(ObjApp.Ewidencja) AndAlso ObjApp.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa)

            'Dzial techniczno sprzedazowy

            MnuMainDzialTech.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MnuDzialTech, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)

            'Menu Ustawienia
            MnuMainUstawienia.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Or
                (lObjUser.Nazwa = "Administracja")

            ' The menu shows for the Ustawienia role or for the user named Administracja. Inside,
            ' items split by ledger state. Start-screen items also need a positive license owner
            ' Id, and in-ledger items need only an open ledger. The next line replaces the
            ' role-based BackupAllDB value set earlier.
            If MnuMainUstawienia.Visible Then
                'Backup 
                CtxMnuProgramBackupAllDB.Visible = IsNothing(lObjEwidencja) And (ObjApp.MainConfig.LicenseOwner.Id > 0)

                CtxMnuUstawieniaEwidencje.Visible = IsNothing(lObjEwidencja) And (ObjApp.MainConfig.LicenseOwner.Id > 0)
                ' The license owner item has no Id test, so it can be reached before the Id
                ' becomes positive.
                CtxMnuUstawieniaLicenseOwner.Visible = IsNothing(lObjEwidencja)
                CtxMnuUstawieniaCfgBackup.Visible = IsNothing(lObjEwidencja) And (ObjApp.MainConfig.LicenseOwner.Id > 0)

                CtxMnuUstawieniaGlobalConfig.Visible = Not IsNothing(lObjEwidencja)
                CtxMnuUstawieniaOkresy.Visible = Not IsNothing(lObjEwidencja)
                CtxMnuUstawieniaUsers.Visible = Not IsNothing(lObjEwidencja)
                CtxMnuUstawieniaFolderyPrzesylekEmail.Visible = Not IsNothing(lObjEwidencja)

                CtxMnuUstawieniaRegister.Visible = IsNothing(lObjEwidencja) And (ObjApp.MainConfig.LicenseOwner.Id > 0)
                ' The external documents config also needs the license owner's DokZewn flag set to
                ' CApp.YesNo.Yes.
                CtxMnuUstawieniaDokZewnCfg.Visible = IsNothing(lObjEwidencja) And (ObjApp.MainConfig.LicenseOwner.Id > 0) And ObjApp.MainConfig.LicenseOwner.DokZewn = CApp.YesNo.Yes
            End If

            'narzedzia menu

            MnuMainNarzedzia.Visible = (lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Or
                                        lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Jpk_1_0, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)) And
                Not IsNothing(lObjEwidencja)

            ' These three import items are hidden whenever a user object exists.
            CtxMnuNarzedziaImport55.Visible = False
            CtxMnuNarzedziaImportData.Visible = False
            CtxMnuNarzedziaImportAltador.Visible = False
            '
            If MnuMainDzialTech.Visible Then
                ' Contract register items depend on the license owner's Wersja converted with
                ' CInt. For example, 14 shows them and 13 hides them.
                CtxMnuDzialTechRejUmow.Visible = CInt(ObjApp.LicenseOwner.Wersja) >= 14
                CtxMnuDzialTechSep02.Visible = CInt(ObjApp.LicenseOwner.Wersja) >= 14
            End If

            'Menu internety
            MnuMainINet.Visible = lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetMnu, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Or
                lObjUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Or
                    (lObjUser.Nazwa = "Administracja")

            ' Every item in this menu needs LicenseOwner.Id > 0. The ELVONIX documents item needs an
            ' open ledger, and the config and password items need none. The menu itself also shows
            ' for the user named Administracja.
            If MnuMainINet.Visible Then
                CtxMnuINetAkt.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0)
                CtxMnuINetSep01.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0) And IsNothing(lObjEwidencja)
                '
                CtxMnuINetCfg.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0) And IsNothing(lObjEwidencja)
                '
                If Not IsNothing(lObjEwidencja) Then
                    CtxMnuINetSep02.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0)
                    ' The ELVONIX documents item always matches its separator.
                    CtxMnuINetDokumentyElvonix.Visible = CtxMnuINetSep02.Visible
                Else
                    CtxMnuINetSep02.Visible = False
                    CtxMnuINetDokumentyElvonix.Visible = False
                End If
                CtxMnuINetSep03.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0) And IsNothing(lObjEwidencja)
                CtxMnuINetChangePwd.Visible = (ObjApp.MainConfig.LicenseOwner.Id > 0) And IsNothing(lObjEwidencja)
            End If

        Else
            ' With no user object, every role-driven item and top menu is hidden. Items not listed
            ' here keep their current state.
            CtxMnuProgramBackup.Visible = False
            CtxMnuProgramBackupAll.Visible = False
            CtxMnuProgramBackupAllDB.Visible = False
            CtxMnuProgramRestore.Visible = False
            CtxMnuProgramRestoreAll.Visible = False
            CtxMnuProgramChkDbVersion.Visible = False
            CtxMnuProgramSep02.Visible = False

            MnuMainMoje.Visible = False
            MnuMainSekretariat.Visible = False
            MnuMainDzialCzlonkowski.Visible = False
            MnuMainEwidencja.Visible = False
            MnuMainDzialTech.Visible = False
            MnuMainKasa.Visible = False
            MnuMainSprzedazMagazyn.Visible = False
            MnuMainCzynsze.Visible = False
            MnuMainEwPoza.Visible = False
            MnuMainKsiegi.Visible = False
            MnuMainSrodkiTrwale.Visible = False
            MnuMainUstawienia.Visible = False
            MnuMainNarzedzia.Visible = False
            MnuMainINet.Visible = False
        End If
    End Sub
#End Region

#Region "Login dialogs' events"
    '--------------------------------------------------------------------------------
    '   fLogin_PVFormEvent
    '--------------------------------------------------------------------------------
    Private Sub fLogin_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fLogin.PVFormEvent
        '--------------------------------------------------------------------------------
        Select Case e.Event
            ' Only OK changes anything. With no ledger, the menus are rebuilt. With a ledger of a
            ' type other than Pozaksiegowa, FillKontaP runs and its result is ignored.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If IsNothing(ObjApp.Ewidencja) Then
                    PrepareMenu()
                Else
                    If ObjApp.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
                        FillKontaP()
                    End If
                End If
        End Select
        ' The reference is released for every event, not only OK.
        fLogin = Nothing
    End Sub
#End Region

#Region "Database events"

    ''' <summary>
    ''' Handles both opening a ledger (non-Nothing item) and closing one (Nothing).
    ''' </summary>
    Private Sub ObjDb_ZmianaEwidencji(lObjItem As CEwidencja) Handles ObjDb.ZmianaEwidencji
        Dim lStrInfo As String = ""
        Dim lRet As New CRet()
        If Not IsNothing(lObjItem) Then
            ' Print helper and global config are rebuilt from ObjApp.Db each time a ledger opens,
            ' so they reflect the newly opened ledger.
            ObjPrintTarczaEnergetyczna = New CPrintTarczaEnergetyczna()
            ObjApp.Config = New CGlobalConfig(ObjApp.Db)
            '
            If Not IsNothing(lObjItem) Then
                StBarUser.Text = ObjApp.CurrentUser.Nazwa + " - " + ObjApp.CurrentUser.NazwiskoIImie
                ' The status bar date is the user's system date in yyyy-MM-dd form.
                StBarData.Text = Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
            Else
                StBarUser.Text = ""
                StBarData.Text = ""
            End If
            ' The database panel reads as the current period's Rok, a dash, then the ledger's
            ' Nazwa.
            StBarDatabase.Text = lObjItem.AktOkres.Rok & " - " & lObjItem.Nazwa
        Else
            ' On close only the database panel is cleared. The user and date panels keep their
            ' last text.
            StBarDatabase.Text = ""
        End If
        ' Runs on both paths, so the menus always match the new ledger state.
        PrepareMenu()
    End Sub
    '--------------------------------------------------------------------------------
    '   FillKontaP
    '--------------------------------------------------------------------------------
    Friend Function FillKontaP() As CRet
        '--------------------------------------------------------------------------------
        Dim lRet As New CRet()
        Dim lStr As String = ""
        Dim lTable As DataTable
        Dim lRow As DataRow

        Dim lColNazwaP As Integer = 0
        Dim lColKontaP As Integer = 0

        ' Both exits return a newly constructed CRet, so callers get the same kind of result
        ' either way.
        If IsNothing(ObjApp.Okresy.ItemBo) Then
            Return New CRet()
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Returns the account numbers that pair with one entry on a document position, capped at 200
    ''' characters and never empty.
    ''' </summary>
    Private Function GetKontaP(ByVal lIdZapisu As Integer, ByVal lIdZapisuP As Integer, ByVal lIdPozycjiDokumentu As Integer) As String
        Dim lStr As String = ""
        Dim lTable As DataTable
        Dim lRow As DataRow

        ' A positive lIdZapisuP selects the single account from the row of the same position whose
        ' IdZapisuP is NULL. ExecuteScalar gives the first column of the first row.
        If lIdZapisuP > 0 Then
            lStr = ObjApp.Db.ExecuteScalar("SELECT NrKonta FROM V_ZAPISY_KONT WHERE IdZapisuP IS NULL AND IdPozycjiDokumentu = " & lIdPozycjiDokumentu)
        Else
            ' Otherwise every account on the position except the entry itself is gathered. For
            ' example, rows 201 and 202 give "201;202".
            lTable = ObjApp.Db.GetDataTableBySql("SELECT NrKonta FROM V_ZAPISY_KONT WHERE IdPozycjiDokumentu = " & lIdPozycjiDokumentu & " AND IdZapisu <> " & lIdZapisu)
            For Each lRow In lTable.Rows
                ' A separator goes in only after the first value, so the result has no leading
                ' semicolon.
                lStr = lStr & IIf(lStr = "", "", ";") & lRow("NrKonta")
            Next
            lTable = Nothing
        End If

        ' A single space replaces an empty result, so callers never receive an empty string.
        If lStr = "" Then lStr = " "


        ' Strings.Left returns the whole string when it is shorter than 200 characters.
        Return Strings.Left(lStr, 200)
    End Function
#End Region

#Region "Import 55"
    ''' <summary>
    ''' Status events are dropped when the progress form is not open.
    ''' </summary>
    Private Sub ObjImport55_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImport55.Status
        If Not IsNothing(fProgressImport55) Then
            Dim lProgress As New CProgress(lPercent, lStrStatusText, "Postęp")
            fProgressImport55.ItemProgress = lProgress

            ' Processing pending window messages lets the progress form repaint between status
            ' events.
            Application.DoEvents()
        End If
    End Sub
#End Region

#Region "User Form filters events"


    ''' <summary>
    ''' The reference is cleared first, so it is released for OK, cancel and close alike. The filter
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub fFiltrDokumentyKsiegowe_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrDokumentyKsiegowe.PVFormEvent

        fFiltrDokumentyKsiegowe = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' Filtr is assigned before Show and FillDataGrid, so the grid loads with the
                ' chosen filter.
                ObjApp.FrmDokumentyKsiegowe.Filtr = e.Item
                ObjApp.FrmDokumentyKsiegowe.Show()
                ObjApp.FrmDokumentyKsiegowe.FillDataGrid()
                ' The wait cursor covers only the grid fill.
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrDokumentyKsef_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrDokumentyKsef.PVFormEvent

        fFiltrDokumentyKsef = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The KSeF documents list follows the same order: filter, then show, then fill.
                ObjApp.fDokumentyKsef.Filtr = e.Item
                ObjApp.fDokumentyKsef.Show()
                ObjApp.fDokumentyKsef.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrZadaniaKsef_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrZadaniaKsef.PVFormEvent

        fFiltrZadaniaKsef = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The KSeF tasks list is shown and filled the same way.
                ObjApp.fZadaniaKsef.Filtr = e.Item
                ObjApp.fZadaniaKsef.Show()
                ObjApp.fZadaniaKsef.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrSprawy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrSprawy.PVFormEvent

        fFiltrSprawy = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' Only this handler casts e.Item explicitly. An item of another type throws
                ' InvalidCastException.
                ObjApp.fSprawy.Filtr = DirectCast(e.Item, CBaseFiltr)
                ObjApp.fSprawy.Show()
                ObjApp.fSprawy.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrSprawyUser_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrSprawyUser.PVFormEvent

        fFiltrSprawyUser = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The user's cases list takes e.Item as its filter without a cast.
                ObjApp.fSprawyUser.Filtr = e.Item
                ObjApp.fSprawyUser.Show()
                ObjApp.fSprawyUser.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrPrzesylkiEmail_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrPrzesylkiEmail.PVFormEvent

        fFiltrPrzesylkiEmail = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The e-mail parcels list follows the standard filter, show, fill order.
                ObjApp.fPrzesylkiEmail.Filtr = e.Item
                ObjApp.fPrzesylkiEmail.Show()
                ObjApp.fPrzesylkiEmail.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrUmowy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrUmowy.PVFormEvent

        fFiltrUmowy = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' Contracts and technical contracts below use identical handling.
                ObjApp.fUmowy.Filtr = e.Item
                ObjApp.fUmowy.Show()
                ObjApp.fUmowy.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrUmowyTech_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrUmowyTech.PVFormEvent

        fFiltrUmowyTech = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fUmowyTech.Filtr = e.Item
                ObjApp.fUmowyTech.Show()
                ObjApp.fUmowyTech.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub


    Private Sub fFiltrSwiadectwaEnergetyczne_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrSwiadectwaEnergetyczne.PVFormEvent

        fFiltrSwiadectwaEnergetyczne = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The energy certificates list is filled after its filter is set.
                ObjApp.FSwiadectwaEnergetyczne.Filtr = e.Item
                ObjApp.FSwiadectwaEnergetyczne.Show()
                ObjApp.FSwiadectwaEnergetyczne.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub


    Private Sub fFiltrCzlonkowie_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrCzlonkowie.PVFormEvent

        fFiltrCzlonkowie = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' Members list: the last of the handlers that release the dialog on any event.
                ObjApp.fCzlonkowie.Filtr = e.Item
                ObjApp.fCzlonkowie.Show()
                ObjApp.fCzlonkowie.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub
#End Region

#Region "Dialogs' events"

    ''' <summary>
    ''' The period dialog stays referenced until CLOSE, so it can raise several ADD_ITEM events
    ''' while open.
    ''' </summary>
    Private Sub fOkres_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOkres.PVFormEvent
        '---------------------------------------------------------------------------------------------------------------------
        Dim lObjOkresRok As COkres
        '---------------------------------------------------------------------------------------------------------------------
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjOkresRok = e.Item
                ' The user's period is rebuilt from the chosen period's Id, and the system date
                ' moves to that period's MinDate. Save then stores both.
                ObjApp.CurrentUser.Config.Okres = New COkres(lObjOkresRok.Id)
                ObjApp.CurrentUser.Config.DataSystemowa = lObjOkresRok.MinDate
                ObjApp.CurrentUser.Config.Save()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fOkres = Nothing
        End Select
    End Sub

    Private Sub fGlobalConfig_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fGlobalConfig.PVFormEvent
        '------------------------------------------------------------------------------------------------------------------------
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fGlobalConfig = Nothing
            ' Adding or updating a setting reloads ObjApp.Config from the database, so later reads
            ' see the saved values.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                ObjApp.Config = New CGlobalConfig(ObjApp.Db)
        End Select
    End Sub

#End Region


#Region "Custom Reports"
    ''' <summary>
    ''' Report filter dialogs are released only on CLOSE. OK can fire repeatedly, and each time the
    ''' report is refreshed with the new filter.
    ''' </summary>
    Private Sub fFiltrObrotySalda_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrObrotySalda.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrObrotySalda = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fObrotySalda.Filtr = e.Item
                ObjApp.fObrotySalda.Show()
                ObjApp.fObrotySalda.FillDataGrid()
                ' Focus brings the report to the front after it is refilled.
                ObjApp.fObrotySalda.Focus()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' The account card report follows the same handling as turnover and balances.
    ''' </summary>
    Private Sub fFiltrKartotekaKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrKartotekaKonta.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrKartotekaKonta = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fKartotekaKonta.Filtr = e.Item
                ObjApp.fKartotekaKonta.Show()
                ' The grid is refilled before the report window takes focus.
                ObjApp.fKartotekaKonta.FillDataGrid()
                ObjApp.fKartotekaKonta.Focus()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

#End Region

End Class
