Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.ServiceProcess
Imports torlerel.CInsSet
Imports QRCoder
Imports torlerel.CApp
Imports PvXsdTools
Imports System.Xml.Serialization
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Web

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single handler for every context-menu item, dispatched on the item's Tag string. Most
    ''' branches check a role in CSecurityRoles before opening their form. The LOGIN branch, and
    ''' LOGOUT and USTERKIALLEW through it, call this handler recursively with another menu item to
    ''' chain actions.
    ''' </summary>
    Private Sub MnuCtx_Click(sender As Object, e As System.EventArgs)
        ' The implicit conversion from Object succeeds only when sender is a CMenuItem. Any other
        ' sender raises an InvalidCastException here, before the repaint. The recursive calls in
        ' the LOGIN, LOGOUT and USTERKIALLEW branches pass menu item fields, so those fields must
        ' hold CMenuItem instances too.
        Dim MnuItem As PVContextMenu.CMenuItem = sender
        ' Repaints the main window before the chosen action runs. Many branches below block the UI
        ' thread while loading, and the closed menu would otherwise stay drawn over the form.
        Me.Refresh()
        ' Shared result holder for the branches that call CRet-returning operations. Each branch
        ' reads BResult right after its own call.
        Dim vRet As CRet
        ' Dispatch goes by the Tag value alone, not by which menu holds the item, so two items
        ' with the same Tag run the same branch. A Tag that matches no Case runs nothing, and the
        ' handler returns after the repaint. Each refusal uses Exit Sub, which leaves the whole
        ' handler, since no code follows End Select.
        Select Case MnuItem.Tag

            ' The database version check asks for no role. ShowDialog with Me as owner keeps this
            ' handler waiting until the dialog is closed.
            Case "CHKDBVERSION"
                Dim FrmChkDatabaseVersion As New FrmGlobalChkDatabaseVersion
                ' The license owner is handed over through PVSetItem before ShowDialog, so the
                ' dialog already holds it when it loads.
                FrmChkDatabaseVersion.PVSetItem(ObjApp.LicenseOwner)
                FrmChkDatabaseVersion.ShowDialog(Me)
            Case "JPK_1_0"
                ' Every role test in this handler has this shape. eRoleType.Any accepts a user who
                ' holds the role with any kind of right. The rent charging branch passes AllowAdd
                ' and the cross-register lists pass AllowView to ask for a specific kind instead.
                ' On refusal only the message is shown and no form is created.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Jpk_1_0, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Each click builds a new JPK form with a fresh parameter object, so several can
                ' be open at once and none starts from values entered in another. PVSetFocus
                ' receives an empty string here, where most branches pass DEFAULT.
                Dim FrmGenJpk As New frmGenJpk_1_0
                FrmGenJpk.Item = New JPK_Schema_1.CJpkParams_1_0
                FrmGenJpk.Show()
                FrmGenJpk.PVSetFocus("")
            ' Help is requested for the frmMain context with no topic key. This single-line Case
            ' needs no role and no wait cursor.
            Case "HELP" : ShowHelp("frmMain", "")
            Case "HELPEMAIL"
                ' Process.Start with a mailto URI hands it to the mail program registered on the
                ' system. The subject line is built from Application.ProductName at run time, so
                ' it follows the product name set for the assembly.
                System.Diagnostics.Process.Start("mailto:pomoc@producent.example?subject=Dotyczy programu " & Application.ProductName)
            Case "HELPPHONE"
                ' The help-line message is informational and titled with the product name. Nothing
                ' after it depends on which button closes it.
                MsgBox("Pytania kieruj do sprzedawcy programu. Jeżeli tam nie uzyskasz satysfakcjonującej pomocy skontaktuj się z pomocą telefoniczną producenta pod nr telefonu: 500 000 000", MsgBoxStyle.Information, Application.ProductName)
            Case "LICENSE"
                ' The license and about forms come from ObjApp members, so this handler never
                ' creates them. Cursor.Current falls back to the normal cursor once the message
                ' loop runs again. Setting it to Default right after Show keeps the two
                ' assignments paired around the synchronous work.
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmLicense.Show()
                Cursor.Current = Cursors.Default
            Case "ABOUT"
                Cursor.Current = Cursors.WaitCursor
                ' The about form is reached the same way as the license form, and neither asks for
                ' a role.
                ObjApp.FrmAbout.Show()
                Cursor.Current = Cursors.Default
            Case "USTAWIENIALICENSEOWNER"
                Cursor.Current = Cursors.WaitCursor
                ' Opens only while the field is Nothing. While it still holds a form, clicking the
                ' item neither reopens nor refocuses it. The same pattern applies to the other
                ' settings forms kept in fields.
                If IsNothing(fLicenseOwner) Then
                    ' The settings form is taken from ObjApp and then held in fLicenseOwner, and
                    ' that field is what the IsNothing guard tests. Its Item is the shared
                    ' ObjApp.MainConfig, the same object the LOGIN branch reads for the connection
                    ' and the login form.
                    fLicenseOwner = ObjApp.FrmLicenseOwner
                    fLicenseOwner.Item = ObjApp.MainConfig
                    fLicenseOwner.Show()
                    fLicenseOwner.PVSetFocus("DEFAULT")
                End If
                Cursor.Current = Cursors.Default
            Case "USTAWIENIAEWIDENCJE"
                Cursor.Current = Cursors.WaitCursor
                If IsNothing(fEwidencje) Then
                    ' Like the license owner settings, the registers settings form is taken from
                    ' an ObjApp member rather than created here, and it is given ObjApp.MainConfig
                    ' as its Item.
                    fEwidencje = ObjApp.fEwidencje
                    fEwidencje.Item = ObjApp.MainConfig
                    fEwidencje.Show()
                    fEwidencje.PVSetFocus("DEFAULT")
                End If
                Cursor.Current = Cursors.Default
            Case "REGISTER"
                ' Registration asks for no role. The field test comes first, so while a
                ' registration form is held the owner Id is not read and no message appears.
                If IsNothing(fRegister) Then
                    ' Registration needs the license owner already saved (Id above 0). Otherwise
                    ' the user is told to fill in the owner data as on the purchase document.
                    If ObjApp.MainConfig.LicenseOwner.Id > 0 Then
                        Cursor.Current = Cursors.WaitCursor
                        ' Unlike the settings forms, the registration form is created here with
                        ' New and receives the saved license owner from MainConfig as its Item.
                        fRegister = New frmRegister
                        fRegister.Item = ObjApp.MainConfig.LicenseOwner
                        fRegister.Show()
                        fRegister.PVSetFocus("DEFAULT")
                        Cursor.Current = Cursors.Default
                    Else
                        MsgBox("Wypełnij informacje dotyczące właściciela licencji. Wprowadź je tak jak w dokumencie zakupu (nabywca).")
                    End If
                End If
            Case "PVREGISTER"
                If IsNothing(fPvRegister) Then
                    Cursor.Current = Cursors.WaitCursor
                    ' PVREGISTER also skips any role check but, unlike REGISTER, has no owner
                    ' precondition. Its form starts from a new empty CLicenseOwner rather than the
                    ' saved owner.
                    fPvRegister = New frmPvRegister
                    fPvRegister.Item = New CLicenseOwner
                    fPvRegister.Show()
                    fPvRegister.PVSetFocus("DEFAULT")
                    Cursor.Current = Cursors.Default
                End If
            Case "GLOBALCONFIG"
                If IsNothing(fGlobalConfig) Then
                    Cursor.Current = Cursors.WaitCursor
                    fGlobalConfig = New frmGlobalConfig
                    ' A new CGlobalConfig is built over ObjApp.Db each time a form is created.
                    ' Neither the registration forms nor the global configuration check a role, so
                    ' any user who reaches these items can open them.
                    fGlobalConfig.Item = New CGlobalConfig(ObjApp.Db)
                    fGlobalConfig.Show()
                    fGlobalConfig.PVSetFocus("DEFAULT")
                    Cursor.Current = Cursors.Default
                End If

            Case "DEFAULTVALUE"
                ' Only Admin may rebuild the default register configuration, and the user must
                ' confirm first.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Only a Yes answer runs the rebuild. No leaves everything unchanged and shows
                ' nothing further.
                If MsgBox("Utworzyć domyślną konfigurację ewidencji?", MsgBoxStyle.YesNo, "Automatyczna konfiguracja") = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    ' CheckDefaultValues runs against the current ObjApp.Db. Its result, if any,
                    ' is not read here, so no success or failure message follows from this branch.
                    ObjApp.CheckDefaultValues(ObjApp.Db)
                    Cursor.Current = Cursors.Default
                End If
            Case "IMPORTDATA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The import parameters are fixed in code: a fixed source folder, with
                ' ImportSkladniki and ImportKonta both switched on. The user is asked for neither
                ' the folder nor the options.
                Dim Params As New CBaseImportData.CImportDataParams
                Params.Path = "C:\Documents and Settings\uzytkownik\Moje dokumenty\Visual Studio 2005\AlreTra\TorleRel13\ImportData\PBDos"
                Params.ImportSkladniki = True
                Params.ImportKonta = True
                ' CImportDataPBDos also receives a fixed code string and a fixed date literal.
                ' ImportFromExtData returns the CRet stored in vRet. Only a failed result produces
                ' a message, titled Import, so a successful import ends with no message and no
                ' wait cursor.
                Dim ImportData As New CImportDataPBDos(Params, "0000000003", CDate("2013-06-01"))
                vRet = ImportData.ImportFromExtData
                If Not vRet.BResult Then vRet.MessageBox("Import")
            Case "IMPORT55"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Frm55 is a local variable, so each click opens another import form and this
                ' handler keeps no reference to it afterwards. Its Item is set to Nothing before
                ' Show.
                Dim Frm55 As New frmImportFrom55
                Frm55.Item = Nothing
                Frm55.Show()
                Frm55.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "LOGONINFO"
            ' CloseAllChildForms returning False stops the whole login, leaving the open child
            ' forms as they are.
            Case "LOGIN", "LOGINZMIEN"
                If CloseAllChildForms() Then
                    ' The wait cursor is set only after CloseAllChildForms has returned True, so a
                    ' cancelled close never shows it.
                    Cursor.Current = Cursors.WaitCursor
                    ' Three outcomes. With the server unreachable, the connection form is shown
                    ' with start-up instructions. With the server up but the configuration
                    ' database unopenable, that database is created. With both working, the login
                    ' form opens.
                    vRet = ObjApp.MainConfig.ExistSqlServer(ObjApp.MainConfig.LogOnInfo)
                    If vRet.BResult Then
                        vRet = ObjApp.MainConfig.OpenConnection()
                        If vRet.BResult Then
                            ' For license owner Id 1 the configuration refill and the update check
                            ' are both skipped. The login form is still shown. For any other Id
                            ' the refill happens before the update check.
                            If Not ObjApp.MainConfig.LicenseOwner.Id = 1 Then
                                ObjApp.MainConfig.FillConfig()
                                RunChkUpdate()
                            End If
                            Cursor.Current = Cursors.WaitCursor
                            ' fLogin receives a new login form every time this path runs. It has
                            ' no IsNothing guard like the settings forms. Its Item is MainConfig,
                            ' whose connection was just opened.
                            fLogin = New frmLogin
                            fLogin.Item = ObjApp.MainConfig
                            fLogin.Show()
                            Cursor.Current = Cursors.Default
                        Else
                            ' The create arguments are a new CLogOnInfo that copies computer,
                            ' server, user and password from the current LogOnInfo. Only
                            ' DatabaseName differs, so the stored LogOnInfo keeps the
                            ' configuration database name for the retry.
                            Dim Arg As New CLogOnInfo("")
                            Arg.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                            Arg.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                            ' The create call connects to master with the same server and
                            ' credentials. The configuration database it is about to create cannot
                            ' be the connection target yet.
                            Arg.DatabaseName = "master"
                            Arg.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                            Arg.Password = ObjApp.MainConfig.LogOnInfo.Password
                            vRet = ObjApp.MainConfig.CreateDatabase(Arg)
                            Cursor.Current = Cursors.Default
                            ' On success the message box comes before the recursive call, so the
                            ' user acknowledges the new database before the connection is
                            ' attempted again.
                            If vRet.BResult Then
                                MsgBox("Utworzono bazę danych konfiguracji.", MsgBoxStyle.OkOnly, "Tworzenie bazy danych konfiguracji")
                                ' After a successful create the login flow is re-entered from the
                                ' start. The connection is attempted again against the new
                                ' database.
                                MnuCtx_Click(CtxMnuProgramLogin, New System.EventArgs())
                            Else
                                ' On failure nothing is retried. The CRet message is shown under
                                ' the creation title, and the branch ends without a login form.
                                vRet.MessageBox("Tworzenie bazy danych konfiguracji")
                            End If
                        End If
                    Else
                        ' fLogOnInfo receives a new connection form. Its Item is the same
                        ' LogOnInfo object that the next pass through this branch hands to
                        ' ExistSqlServer.
                        fLogOnInfo = New frmLogOnInfo
                        fLogOnInfo.Item = ObjApp.MainConfig.LogOnInfo
                        fLogOnInfo.Show()
                        ' The text is set after Show, so the form's own loading does not overwrite
                        ' it.
                        fLogOnInfo.LblOpis.Text = "Serwer bazy danych prawdopodobnie nie został zainstalowany lub jest wyłączony." & vbNewLine & vbNewLine & _
                        "Aby uruchomić ręcznie serwer bazy danych uruchom program 'Start->Ustawienia->Panel sterowania->Narzędzia administracyjne->Usługi', a następnie przy usłudze ""SQL Server (PV)"" naciśnij przycisk 'Uruchom'. Jeżeli na liście usług nie ma usługi o nazwie ""SQL Server (PV)"" zainstaluj ją z płyty instalacyjnej."
                        ' Focus is placed last, after the form is shown and its description text
                        ' has been written.
                        fLogOnInfo.PVSetFocus("DEFAULT")
                    End If
                    ' This reset also runs on the create-database path after the recursive login
                    ' call has returned, so the cursor ends as Default whichever outcome occurred.
                    Cursor.Current = Cursors.Default
                End If
            Case "LOGOUT"
                ' BResult True means KSeF documents without a KSeF number exist, and element 0
                ' carries the text describing them. The default button is No, so Enter keeps the
                ' register open.
                Dim RetKsef = CKsefTools.SaDokumentyKsefBezNumeruKsef(ObjApp)
                ' The KSeF check runs before anything is closed, so declining at the prompt leaves
                ' the register and every child form untouched. When BResult is False no prompt
                ' appears and logout goes ahead at once.
                If RetKsef.BResult Then
                    ' RetKsef(0) reads the first element of the returned result. Its text opens
                    ' the question and is followed by the logout confirmation.
                    If MsgBox(RetKsef(0) & " Czy na pewno chcesz zamknąć ewidencję?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Dokumenty Ksef") = MsgBoxResult.No Then Exit Sub
                End If
                ' The CloseAllChildForms result is not checked here. The register is closed and
                ' the login flow re-entered in every case.
                CloseAllChildForms()
                ' ZamknijEwidencje on ObjApp.Db closes the open register after the child forms.
                ' Only then is the login flow started again.
                ObjApp.Db.ZamknijEwidencje()
                ' The recursive call runs the LOGIN branch. That branch calls CloseAllChildForms a
                ' second time and, when it succeeds, checks the server and shows a new login form.
                MnuCtx_Click(CtxMnuProgramLogin, New System.EventArgs())
            Case "EXIT"
                ' Same KSeF check as logout. Answering No cancels closing the program, and the
                ' default button is No.
                Dim RetKsef = CKsefTools.SaDokumentyKsefBezNumeruKsef(ObjApp)
                If RetKsef.BResult Then
                    If MsgBox(RetKsef(0) & " Czy na pewno chcesz zamknąć program?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Dokumenty Ksef") = MsgBoxResult.No Then Exit Sub
                End If
                ' Me.Close raises the main form's closing events, so any closing handlers of the
                ' form still run and can cancel the close.
                Me.Close()

            Case "SPRNIP"
                ' The prompt text describes the operation to the user. Only Yes runs it, and any
                ' other answer ends the branch with nothing checked.
                If MsgBox("Funkcja usuwa z numerów nip ew. odstępy i myślniki oraz sprawdza poprawność wprowadzonych numerów nip. Pomijani są kontrahenci z brakiem numeru nip. Czy chcesz przeprowadzić teraz operację ew. poprwienia i sprawdzenia numerów nip?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Sprawdzenie numerów nip") = MsgBoxResult.Yes Then
                    ' OutMess is a new empty Collection on each run. SprawdzNumeryNipKontrahentow
                    ' receives the reference and can add messages to it, and the count afterwards
                    ' decides which outcome is shown.
                    Dim OutMess As New Collection
                    Dim Res = CKsefTools.SprawdzNumeryNipKontrahentow(ObjApp, OutMess)
                    ' And evaluates both sides. The list of problems is shown only when the check
                    ' failed and produced messages. A failed check with an empty message list
                    ' falls through to the no-errors message.
                    If Not Res.BResult And OutMess.Count > 0 Then
                        Dim FrmInfo As New frmInfoList
                        ' The message collection reaches the info list through PVSetItem.
                        ' ShowDialog with Me as owner waits until the user closes the list.
                        FrmInfo.PVSetItem(OutMess)
                        FrmInfo.ShowDialog(Me)
                        ' Forms shown with ShowDialog are not disposed when closed, so it is done
                        ' explicitly after the dialog returns.
                        FrmInfo.Dispose()
                    Else
                        ' The answer to this YesNo message is not read. The branch ends the same
                        ' way whichever button is pressed.
                        MsgBox("Nie wykryto błędnych numerów nip.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Sprawdzenie numerów nip")
                        Exit Sub
                    End If
                End If
            Case "SLOWNIKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The form is obtained by calling fPozycjeSlownikow a second time with the same three
                ' arguments. Both calls must keep the same arguments or focus goes to a different
                ' list.
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).Show()
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).PVSetFocus()
                Cursor.Current = Cursors.Default

            Case "SLOWNIKI_CZ"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Same dictionary form, opened with Wlasciciele as the first type instead of Any.
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).Show()
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).PVSetFocus()
                Cursor.Current = Cursors.Default

            Case "PLANKONT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.PlanKont, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Both calls go through the ObjApp.FrmPlanKont member, so Show and PVSetFocus act
                ' on whatever instance that member returns each time. PVSetFocus is called with no
                ' focus key here.
                ObjApp.FrmPlanKont.Show()
                ObjApp.FrmPlanKont.PVSetFocus()
                Cursor.Current = Cursors.Default
            Case "KONTAZNACZNIKIJPK"
                ' The JPK account markers list is guarded by the PlanKont role, the same role as
                ' the chart of accounts, not by a role of its own.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.PlanKont, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The filter is replaced before FillDataGrid, so each opening starts from an empty
                ' CFiltrKontaKsZnacznikiJpk instead of the last filter used.
                ObjApp.fKontaKsZnacznikiJPK.Filtr = New CFiltrKontaKsZnacznikiJpk
                ObjApp.fKontaKsZnacznikiJPK.Show()
                ObjApp.fKontaKsZnacznikiJPK.FillDataGrid()
                ObjApp.fKontaKsZnacznikiJPK.Focus()
                Cursor.Current = Cursors.Default

            Case "GRUPYCECHZAPISOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DefCechyZapisow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Forms reached through ObjApp members are shown and then given focus. This
                ' handler never creates them, so whether a second click reuses an instance depends
                ' on those members, not on any field here.
                ObjApp.fGrupyCechZapisow.Show()
                ObjApp.fGrupyCechZapisow.SetFocus()
                Cursor.Current = Cursors.Default

            Case "KRAJE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Kraje, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmKraje.Show()
                ObjApp.FrmKraje.SetFocus()
                Cursor.Current = Cursors.Default

            Case "OPISYPOZYCJIDOKUMENTU"
                ' Item descriptions are guarded by DokumentyKsiegowe, the ledger documents role.
                ' The same role also guards ledger document templates, cost allocation keys, KSeF
                ' document templates and the ledger documents filter.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmOpisyPozycjiDokumentu.Show()
                ObjApp.FrmOpisyPozycjiDokumentu.SetFocus()
                Cursor.Current = Cursors.Default
            Case "FORMATYWBCSV"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.FormatyWbCsv, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmFormatyWbCsv.Show()
                ObjApp.FrmFormatyWbCsv.SetFocus()
                Cursor.Current = Cursors.Default
            Case "SPOSOBYZAPLATY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SposobyZaplaty, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmSposobyZaplaty.Show()
                ObjApp.FrmSposobyZaplaty.SetFocus()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTYIKM"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetDokElvonix, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmDokumentyElvonix.Show()
                ObjApp.FrmDokumentyElvonix.SetFocus()
                Cursor.Current = Cursors.Default

            Case "RODZAJEODSETEK"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RodzajeOdsetek, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmRodzajeOdsetek.Show()
                ObjApp.FrmRodzajeOdsetek.SetFocus()
                Cursor.Current = Cursors.Default

            Case "WZORCEDOKKS"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fWzorceKs.Show()
                ObjApp.fWzorceKs.SetFocus()
                Cursor.Current = Cursors.Default
            Case "OKRESY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Okresy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmOkresy.Show()
                ObjApp.FrmOkresy.SetFocus()
                Cursor.Current = Cursors.Default

            Case "REJESTRYDOKUMENTOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RejestryDokumentow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmRejestryDokumentow.Show()
                ObjApp.FrmRejestryDokumentow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "REJESTRYVAT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RejestryVat, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmRejestryVat.Show()
                ObjApp.FrmRejestryVat.SetFocus()
                Cursor.Current = Cursors.Default
            Case "STAWKIVAT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.StawkiVat, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fStawkiVat.Show()
                ObjApp.fStawkiVat.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TYPYVAT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyVat, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyVat.Show()
                ObjApp.fTypyVat.SetFocus()
                Cursor.Current = Cursors.Default

            Case "RACHUNKIBANKOWE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RachunkiBankowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRachunkiBankowe.Show()
                ObjApp.fRachunkiBankowe.SetFocus()
                Cursor.Current = Cursors.Default

            ' Both tags open the same form under the same role.
            Case "TEKSTY", "TEKSTY_CZ"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Teksty, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTeksty.Show()
                ObjApp.fTeksty.SetFocus()
                Cursor.Current = Cursors.Default
            Case "USERS"
                ' User administration is gated by Admin, the same role as rebuilding the default
                ' configuration and both data imports.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.FrmUsers.Show()
                ObjApp.FrmUsers.SetFocus()
                Cursor.Current = Cursors.Default
            Case "BO"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Bo, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The opening balance form gets Focus, where most list forms get SetFocus or
                ' PVSetFocus.
                ObjApp.FrmBo.Show()
                ObjApp.FrmBo.Focus()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' fFiltrDokumentyKsiegowe receives a new filter form on each click. Its filter is
                ' built from the system date and the user's period object itself, whereas the
                ' turnover, journal and settlement filters below build a new COkres from the
                ' period Id.
                fFiltrDokumentyKsiegowe = New frmFiltrDokumentyKsiegowe
                fFiltrDokumentyKsiegowe.Item = New CFiltrDokumentyKsiegowe(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                fFiltrDokumentyKsiegowe.Show()
                Cursor.Current = Cursors.Default
            Case "KARTOTEKAKONTA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KartotekaKonta, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrKartotekaKonta = New frmFiltrKartotekaKonta
                ' The same user period is passed as both range ends, so the account card opens for
                ' one period.
                fFiltrKartotekaKonta.Item = New CFiltrKartotekaKonta(New CKonto, ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                fFiltrKartotekaKonta.Show()
                Cursor.Current = Cursors.Default
            Case "KARTOTEKAKONTAPOZA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KartotekaKontaPoza, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The off-book account card takes no system date argument. It starts from an empty
                ' CKontoPozaksiegowe, with the user's period at both ends of the range, as the
                ' ledger account card does.
                fFiltrKartotekaKontaPoza = New frmFiltrKartotekaKontaPoza
                fFiltrKartotekaKontaPoza.Item = New CFiltrKartotekaKontaPoza(New CKontoPozaksiegowe, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                fFiltrKartotekaKontaPoza.Show()
                Cursor.Current = Cursors.Default
            Case "OBROTYCECHZAPISOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ObrotyCechZapisow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrObrotyCechZapisow = New frmFiltrObrotyCechZapisow
                ' The filter gets a new COkres built from the user's period Id, not the user's
                ' Okres object itself.
                fFiltrObrotyCechZapisow.Item = New CFiltrObrotyCechZapisow(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrObrotyCechZapisow.Show()
                Cursor.Current = Cursors.Default
            Case "OBROTYSALDA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ObrotyISalda, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrObrotySalda = New frmFiltrObrotySalda
                ' Turnover and balances follow the entries turnover pattern: a new COkres made
                ' from the user's period Id is the only filter argument.
                fFiltrObrotySalda.Item = New CFiltrObrotySalda(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrObrotySalda.Show()
                Cursor.Current = Cursors.Default
            Case "SALDAKONTPOZA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ObrotyISaldaPoza, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' No filter is assigned before FillDataGrid here, unlike the JPK markers list, so
                ' nothing in this branch resets the form's state before its grid is filled.
                ObjApp.fSaldaKontPoza.Show()
                ObjApp.fSaldaKontPoza.FillDataGrid()
                ObjApp.fSaldaKontPoza.Focus()
                Cursor.Current = Cursors.Default
            Case "ROZRACHUNKIKS"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiKs, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrRozrachunkiKs = New frmFiltrRozrachunkiKs
                fFiltrRozrachunkiKs.Item = New CFiltrRozrachunkiKs(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrRozrachunkiKs.Show()
                Cursor.Current = Cursors.Default
            Case "DZIENNIK"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Dziennik, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDziennik = New frmFiltrDziennik
                fFiltrDziennik.Item = New CFiltrDziennik(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrDziennik.Show()
                Cursor.Current = Cursors.Default
            Case "RAPORTYKS"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RaportyKs, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRaportyKs.Show()
                ObjApp.fRaportyKs.SetFocus()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTYVAT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyVat, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyVat = New frmFiltrDokumentyVat
                ' VAT documents also get a new COkres from the user's period Id, not the system
                ' date and period pair used by the ledger and rent document filters.
                fFiltrDokumentyVat.Item = New CFiltrDokumentyVat(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrDokumentyVat.Show()
                Cursor.Current = Cursors.Default
            Case "GLOBALIMPORT"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.GlobalImportDokKs, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Dim FrmGlobalImport As New frmGlobalImpDokKs
                ' The global import dialog is owned by ObjApp.FrmMdi rather than Me. It is shown
                ' modally with no wait cursor, and the local variable is its only reference here.
                FrmGlobalImport.ShowDialog(ObjApp.FrmMdi)
            Case "JEDNOSTKIMIAR"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.JednostkiMiar, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fJednostkiMiar.Show()
                ObjApp.fJednostkiMiar.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TYPYNALICZEN"
                ' The TYPYNALICZEN tag opens the rent document types form under the TypyNaliczen
                ' role.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyNaliczen, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyDokumentowCzynszowych.Show()
                ObjApp.fTypyDokumentowCzynszowych.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TYPYLOKALI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyLokali, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyLokali.Show()
                ObjApp.fTypyLokali.SetFocus()
                Cursor.Current = Cursors.Default
            Case "NIERUCHOMOSCI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Nieruchomosci, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fNieruchomosci.Show()
                ObjApp.fNieruchomosci.SetFocus()
                Cursor.Current = Cursors.Default
            Case "ZESTAWYSKLADNIKOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ZestawySkladnikow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fZestawySkladnikow.Show()
                ObjApp.fZestawySkladnikow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "SKLADNIKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Skladniki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fSkladniki.Show()
                ObjApp.fSkladniki.SetFocus()
                Cursor.Current = Cursors.Default
            Case "OSIEDLA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Osiedla, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fOsiedla.Show()
                ObjApp.fOsiedla.SetFocus()
                Cursor.Current = Cursors.Default
            Case "BUDYNKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Budynki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fBudynki.Show()
                ObjApp.fBudynki.SetFocus()
                Cursor.Current = Cursors.Default
            Case "ZASOBY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fZasoby.Show()
                ' The resources list gets PVSetFocus("DEFAULT") instead of SetFocus, like the
                ' other forms that take a focus key.
                ObjApp.fZasoby.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "CZYNSZE_ROZRACHUNKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiKontKsWlascicieliLokali, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrRozrachunkiKsPozSlAll = New frmFiltrRozrachunkiKsPozSlAll
                ' Owner settlements use a new COkres from the user's period Id, as the ledger
                ' settlements filter does, but through their own filter class and form field.
                fFiltrRozrachunkiKsPozSlAll.Item = New CFiltrRozrachunkiKsSlAll(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrRozrachunkiKsPozSlAll.Show()
                Cursor.Current = Cursors.Default
            Case "NALICZANIE"
                ' Charging requires the AllowAdd right on rent documents, not just any right. A
                ' user who may only view these documents is refused here.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.AllowAdd) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Like the settings forms, charging opens only while fNaliczanie is Nothing. The
                ' resource count is checked only when a new form is about to be created.
                If IsNothing(fNaliczanie) Then
                    ' The count is read from a new CZasoby over ObjApp.Db each time a charging
                    ' form is about to be created, so resources added since the previous attempt
                    ' are included.
                    Dim Zasoby As New CZasoby(ObjApp.Db)
                    ' License limit on resources. A count equal to MaxCountReg is still allowed.
                    ' With MaxCountReg 500, 500 resources open the form and 501 show the limit
                    ' message.
                    If Zasoby.IloscZasobow <= ObjApp.Ewidencja.MaxCountReg Then
                        ' The charging object takes the user's period object and the system date.
                        ' It is created only after the limit check passes, so a refused attempt
                        ' leaves fNaliczanie as Nothing and the next click checks the count again.
                        Dim Naliczanie As New CNaliczanieOplat(ObjApp.CurrentUser.Config.Okres, ObjApp.DataSystemowa)
                        fNaliczanie = New frmNaliczanie
                        fNaliczanie.Item = Naliczanie
                        fNaliczanie.Show()
                        fNaliczanie.PVSetFocus("DEFAULT")
                    Else
                        ' After the limit message the field stays unset and no charging object
                        ' exists.
                        MsgBox("Została przekroczona licencjonowana ilość zasobów!", MsgBoxStyle.OkOnly, "Ograniczenie wersji")
                    End If
                End If
            Case "TYPYMIERNIKOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyMiernikow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyMiernikow.Show()
                ObjApp.fTypyMiernikow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TYPYROZLICZEN"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyRozliczen, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyRozliczen.Show()
                ObjApp.fTypyRozliczen.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RAPORTYROZLICZEN"
                ' Settlement reports share the TypyRozliczen role with settlement types rather
                ' than having a role of their own.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyRozliczen, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRaportyRozliczen.Show()
                ObjApp.fRaportyRozliczen.SetFocus()
                Cursor.Current = Cursors.Default
            Case "ROZLICZENIA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Rozliczenia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrRozliczenia = New frmFiltrRozliczenia
                fFiltrRozliczenia.Item = New CFiltrRozliczenia(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrRozliczenia.Show()
                Cursor.Current = Cursors.Default
            Case "ODCZYTY"
                ' Meter readings share the Rozliczenia role with the settlements filter.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Rozliczenia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrOdczyty = New frmFiltrOdczyty
                ' Default range is the whole month of the system date, from its first to its last
                ' day. A system date of 17 March gives 1 March to 31 March.
                fFiltrOdczyty.Item = New CFiltrOdczyty(CApp.MinDateOfMonth(ObjApp.DataSystemowa), CApp.MaxDateOfMonth(ObjApp.DataSystemowa))
                ' Each click puts a new readings filter form in fFiltrOdczyty, with the month
                ' range computed from the system date at that moment.
                fFiltrOdczyty.Show()
                Cursor.Current = Cursors.Default

            Case "GLOSOWANIA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Glosowania, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Default range is the full calendar year of the system date, 1 January to 31
                ' December. The grid is filled after Show with this filter.
                ObjApp.fGlosowania.Filtr = New CFiltrGlosowania(CDate(Year(ObjApp.DataSystemowa) & "-01-01"), CDate(Year(ObjApp.DataSystemowa) & "-12-31"))
                ObjApp.fGlosowania.Show()
                ObjApp.fGlosowania.FillDataGrid()
                Cursor.Current = Cursors.Default

            Case "DOKUMENTYCZYNSZOWE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyCzynszowe = New frmFiltrDokumentyCzynszowe
                ' The rent document filter takes the system date and the user's period object, as
                ' the ledger document filter does, before the Bufor restriction is added.
                fFiltrDokumentyCzynszowe.Item = New CFiltrDokumentyCzynszowe(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                ' The list opens restricted to documents with status Bufor. StatusDokumentu.Is
                ' turns the condition on, and Value alone would not filter.
                CType(fFiltrDokumentyCzynszowe.Item, CFiltrDokumentyCzynszowe).StatusDokumentu.Is = True
                CType(fFiltrDokumentyCzynszowe.Item, CFiltrDokumentyCzynszowe).StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
                fFiltrDokumentyCzynszowe.Show()
                Cursor.Current = Cursors.Default
            Case "EWPOZATYPYDOKUMENTOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyDokumentowPozaksiegowych, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyDokumentowPozaksiegowych.Show()
                ObjApp.fTypyDokumentowPozaksiegowych.SetFocus()
                Cursor.Current = Cursors.Default
            Case "KONTAPOZAKSIEGOWE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.PlanKontPoza, CUserSecurityRole.eRoleType.Any) Then
                    ' Off-book accounts and the off-book financial statement sections share the
                    ' PlanKontPoza role.
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fKontaPozaksiegowe.Show()
                ObjApp.fKontaPozaksiegowe.SetFocus()
                Cursor.Current = Cursors.Default
            Case "EWPOZADOKUMENTY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyPozaksiegowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyPozaksiegowe = New frmFiltrDokumentyPozaksiegowe
                ' Off-book documents open without the Bufor status restriction that the rent,
                ' warehouse and sales document filters set.
                fFiltrDokumentyPozaksiegowe.Item = New CFiltrDokumentyPozaksiegowe(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                fFiltrDokumentyPozaksiegowe.Show()
                Cursor.Current = Cursors.Default
            Case "SEKCJESPRFINPOZA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.PlanKontPoza, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fSekcjeSprFinPoza.Show()
                ObjApp.fSekcjeSprFinPoza.SetFocus()
                Cursor.Current = Cursors.Default
            Case "ROZRACHUNKIPOZA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiPoza, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrRozrachunkiPoza = New frmFiltrRozrachunkiPoza
                fFiltrRozrachunkiPoza.Item = New CFiltrRozrachunkiPoza(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrRozrachunkiPoza.Show()
                Cursor.Current = Cursors.Default
            Case "KASY"
                ' Cash registers, cash document types and banks all share the DefKasa role. Cash
                ' reports use DokumentyKasowe instead.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DefKasa, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fKasy.Show()
                ObjApp.fKasy.SetFocus()
                Cursor.Current = Cursors.Default
            Case "FORMATYEKSPPP"
                ' The export formats for payment orders share the Przelewy role with transfer
                ' printing and the payment order packages list.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Przelewy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fFormatyEkspPP.Show()
                ObjApp.fFormatyEkspPP.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TYPYDOKUMENTOWKASOWYCH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DefKasa, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyDokumentowKasowych.Show()
                ObjApp.fTypyDokumentowKasowych.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RAPORTYKASOWE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKasowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrRaportyKasowe = New frmFiltrRaportyKasowe
                fFiltrRaportyKasowe.Item = New CFiltrRaportyKasowe(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFiltrRaportyKasowe.Show()
                Cursor.Current = Cursors.Default
            Case "PRZELEWY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Przelewy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' fPrintPrzelew receives a new form with an empty CPrintPrzelew on every click.
                ' There is no IsNothing guard.
                fPrintPrzelew = New frmPrintPrzelew
                fPrintPrzelew.Item = New CPrintPrzelew
                fPrintPrzelew.Show()
                Cursor.Current = Cursors.Default
            Case "BANKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DefKasa, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fBanki.Show()
                ObjApp.fBanki.SetFocus()
                Cursor.Current = Cursors.Default
            Case "POLECENIAZAPLATY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Przelewy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The payment order packages filter starts from a new CFiltrPaczkiPolecenPrzelewu
                ' with no date or period argument.
                fFiltrPaczkiPolecenPrzelewu = New frmFiltrPaczkiPolecenPrzelewu
                fFiltrPaczkiPolecenPrzelewu.Item = New CFiltrPaczkiPolecenPrzelewu
                fFiltrPaczkiPolecenPrzelewu.Show()
                Cursor.Current = Cursors.Default
            Case "ZASOBYTECH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechZasoby, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The tags ZASOBYTECH, USTERKI, REMONTY and INSTALACJE share one form. SetTypListy
                ' is called after Show, because the form's first Load fills it again on Usterki.
                ObjApp.fZasobyTech.Show()
                ObjApp.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale)
                ObjApp.fZasobyTech.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default

            Case "USTERKI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechZasoby, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The order here is the reverse of the other three list types. Since the requested
                ' type is Usterki, the result matches what the form's first Load sets.
                ObjApp.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Usterki)
                ObjApp.fZasobyTech.Show()
                ObjApp.fZasobyTech.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "REMONTY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechZasoby, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fZasobyTech.Show()
                ' REMONTY and INSTALACJE follow the Lokale order: Show first, then the list type,
                ' then focus.
                ObjApp.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Remonty)
                ObjApp.fZasobyTech.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "INSTALACJE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechZasoby, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fZasobyTech.Show()
                ObjApp.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Instalacje)
                ObjApp.fZasobyTech.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "NEWUSTERKA"
                ' Creating a defect is gated by DzialTechUsterki. That role differs from
                ' DzialTechZasoby, which guards the shared technical list form, including its
                ' defects view.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechUsterki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Each click creates a separate defect form with an empty CUsterka. Several new
                ' defects can be open at once.
                Dim Frm As New frmUsterka
                Frm.Item = New CUsterka
                Frm.Show()
                Frm.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default

            Case "TYPYINSTALACJI"
                ' Installation types, repair types and defect types all share the DzialTechDef
                ' role.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechDef, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyInstalacji.Show()
                ObjApp.fTypyInstalacji.SetFocus()
                Cursor.Current = Cursors.Default

            Case "TYPYREMONTOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechDef, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyRemontow.Show()
                ObjApp.fTypyRemontow.SetFocus()
                Cursor.Current = Cursors.Default

            Case "TYPYUSTEREK"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechDef, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTypyUsterek.Show()
                ObjApp.fTypyUsterek.SetFocus()
                Cursor.Current = Cursors.Default

            Case "SLOWNIKI_TECH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The technical staff dictionary is the SLOWNIKI form opened with PracownicyTechn
                ' as the first type. Both calls must again use the same three arguments.
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).Show()
                ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any).PVSetFocus()
                Cursor.Current = Cursors.Default

            Case "FULLBACKUP"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TworzenieKopii, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The backup files are written at the path as seen by the database server
                ' computer, as the description states. A folder that exists only on this
                ' workstation is not valid there.
                DlgBackupFolders.Description = "Wybierz katalog, w którym mają być utworzone pliki kopii. Wybrany katalog musi istnieć na komputerze, na którym zainstalowany jest serwer baz danych."
                If DlgBackupFolders.ShowDialog() = DialogResult.OK Then
                    ' An empty path is ignored even after OK. The trailing backslash is added
                    ' here, so the backup routines receive a folder path ending in a separator.
                    If DlgBackupFolders.SelectedPath <> "" Then
                        ' The full backup uses the active period year of the open register, so a
                        ' register must be open.
                        tbBackupFull(DlgBackupFolders.SelectedPath & "\", ObjApp.Ewidencja.AktOkres.Rok)
                    End If
                End If

            Case "BACKUPALLDB"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The all-databases backup uses the same description text as the full register
                ' backup.
                DlgBackupFolders.Description = "Wybierz katalog, w którym mają być utworzone pliki kopii. Wybrany katalog musi istnieć na komputerze, na którym zainstalowany jest serwer baz danych."
                If DlgBackupFolders.ShowDialog() = DialogResult.OK Then
                    If DlgBackupFolders.SelectedPath <> "" Then
                        ' This backup is gated by Ustawienia rather than TworzenieKopii.
                        ' tbBackupFullDb receives only the folder with its trailing backslash, so
                        ' the file names are chosen inside it.
                        tbBackupFullDb(DlgBackupFolders.SelectedPath & "\")
                    End If
                End If

            Case "BACKUP"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TworzenieKopii, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                DlgBackupFolders.Description = "Wybierz katalog, w którym ma być utworzony plik kopii. Wybrany katalog musi istnieć na komputerze, na którym zainstalowany jest serwer bazy danych."
                If DlgBackupFolders.ShowDialog() = DialogResult.OK Then
                    If DlgBackupFolders.SelectedPath <> "" Then
                        ' File name is DatabaseName_yyyyMMddHHmmss.bak, with seconds resolution.
                        ' Two backups of the same database started within one second get the same
                        ' name.
                        tbBackup(DlgBackupFolders.SelectedPath & "\" & ObjApp.Db.LogOnInfo.DatabaseName & "_" & Format(Now(), "yyyyMMddHHmmss") & ".bak")
                    End If
                End If
            Case "CFGBACKUP"
                ' Configuration backup, restore and restore-all are gated by Ustawienia, like the
                ' all-databases backup.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Description is not set in this branch, so the dialog shows whatever text the
                ' last backup branch left in it.
                If DlgBackupFolders.ShowDialog() = DialogResult.OK Then
                    If DlgBackupFolders.SelectedPath <> "" Then
                        ' Configuration backup uses the configuration database name, not the open
                        ' register's, so both kinds of backup can share one folder without
                        ' clashing.
                        tbCfgBackup(DlgBackupFolders.SelectedPath & "\" & ObjApp.MainConfig.CfgDatabaseName & "_" & Format(Now(), "yyyyMMddHHmmss") & ".bak")
                    End If
                End If
            Case "RESTORE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Only tbRestore is called here. The CDatabaseTools instance created alongside it
                ' is not passed to it.
                Dim Restore As New CDatabaseTools
                tbRestore()

            Case "RESTOREALL"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' This branch shows no folder dialog before calling tbRestoreAll.
                tbRestoreAll()

            Case "INETAKT"
                ' The user needs at least one of InternetAkt or Ustawienia and is refused only
                ' when lacking both. And evaluates both role checks every time.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any) And
                        Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Without an open register the period comes from the current clock, because there
                ' is no user period to read. Otherwise it comes from the user's period.
                If IsNothing(ObjApp.Ewidencja) Then
                    fINetExport = New frmINetExport
                    ' With no register open, the export defaults to the current year and month
                    ' from the clock.
                    fINetExport.Item = New CINetExportParams(Year(Now()), Month(Now()))
                    fINetExport.Show()
                    fINetExport.PVSetFocus("DEFAULT")
                Else
                    fINetExport = New frmINetExport
                    ' With a register open, year and month come from the user's period, so the
                    ' export defaults to the period the user is working in.
                    fINetExport.Item = New CINetExportParams(ObjApp.CurrentUser.Config.Okres.Rok, ObjApp.CurrentUser.Config.Okres.Miesiac)
                    fINetExport.Show()
                    fINetExport.PVSetFocus("DEFAULT")
                End If
            Case "INETCFG"
                ' Same either-role rule as above, with InternetCfg or Ustawienia.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetCfg, CUserSecurityRole.eRoleType.Any) And
                        Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The wait cursor is set before the IsNothing test. A click while fInetCfg still
                ' holds a form therefore only sets and resets the cursor.
                Cursor.Current = Cursors.WaitCursor
                If IsNothing(fInetCfg) Then
                    fInetCfg = ObjApp.fINetCfg
                    fInetCfg.Item = ObjApp.MainConfig
                    fInetCfg.Show()
                    fInetCfg.PVSetFocus("DEFAULT")
                End If
                Cursor.Current = Cursors.Default
            Case "CHANGEINETPWD"
                ' Password change for the internet service uses the same either-role rule as its
                ' configuration.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetCfg, CUserSecurityRole.eRoleType.Any) And
                        Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The password form is created anew on each click with an empty COldNewPwd and is
                ' held in fOldNewPwd.
                fOldNewPwd = New frmOldNewPwd
                fOldNewPwd.Item = New COldNewPwd
                fOldNewPwd.Show()
                fOldNewPwd.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "DOKZEWNCFG"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Ustawienia, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' External documents configuration follows the settings-form pattern. The form is
                ' taken from ObjApp, receives MainConfig as Item, and opens only while fDokZewnCfg
                ' is Nothing.
                If IsNothing(fDokZewnCfg) Then
                    fDokZewnCfg = ObjApp.fDokZewnCfg
                    fDokZewnCfg.Item = ObjApp.MainConfig
                    fDokZewnCfg.Show()
                    fDokZewnCfg.PVSetFocus("DEFAULT")
                End If
                Cursor.Current = Cursors.Default
            Case "SEARCH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Search, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                Dim FrmSzukaj As New frmSearch
                ' Each search click creates a new form with an empty phrase, so several searches
                ' can run side by side.
                Dim Item As New CSearch("")
                FrmSzukaj.Item = Item
                FrmSzukaj.Show()
                FrmSzukaj.PVSetFocus("DEFAULT")
                Cursor.Current = Cursors.Default
            Case "ZMIENROK"
                ' Reads the active period of the open register directly, so a register must be
                ' open when this item is used. No role is checked here.
                fZmienRok = New frmZmienRok
                fZmienRok.Item = New CAnyValue(ObjApp.Ewidencja.AktOkres.Rok)
                fZmienRok.Show()
                fZmienRok.PVSetFocus("DEFAULT")
            Case "MAGAZYNY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynMagazyny, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fMagazyny.Show()
                ObjApp.fMagazyny.SetFocus()
                Cursor.Current = Cursors.Default
            Case "GRUPYTOWAROW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynGrupyTowarow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fGrupyTowarow.Show()
                ObjApp.fGrupyTowarow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "TOWARY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynTowary, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fTowaryList.Show()
                ObjApp.fTowaryList.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RODZAJEDOKUMENTOWSPRZEDAZY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynRodzajeDokumentowSprzedazy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRodzajeDokumentowSprzedazy.Show()
                ObjApp.fRodzajeDokumentowSprzedazy.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RODZAJEDOKUMENTOWMAGAZYNOWYCH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprzedazMagazynRodzajeDokumentowMagazynowych, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRodzajeDokumentowMagazynowych.Show()
                ObjApp.fRodzajeDokumentowMagazynowych.SetFocus()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTYMAGAZYNOWE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyMagazynowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyMagazynowe = New frmFiltrDokumentyMagazynowe
                fFiltrDokumentyMagazynowe.Item = New CFiltrDokumentyMagazynowe(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                ' Magazynowe documents open restricted to status Bufor, and the Magazyn condition
                ' is switched on with whatever warehouse the filter already holds.
                CType(fFiltrDokumentyMagazynowe.Item, CFiltrDokumentyMagazynowe).StatusDokumentu.Is = True
                CType(fFiltrDokumentyMagazynowe.Item, CFiltrDokumentyMagazynowe).StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
                CType(fFiltrDokumentyMagazynowe.Item, CFiltrDokumentyMagazynowe).Magazyn.Is = True
                fFiltrDokumentyMagazynowe.Show()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTYSPRZEDAZY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentySprzedazy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentySprzedazy = New frmFiltrDokumentySprzedazy
                fFiltrDokumentySprzedazy.Item = New CFiltrDokumentySprzedazy(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                ' Sales documents open restricted to status Bufor, as rent documents do.
                CType(fFiltrDokumentySprzedazy.Item, CFiltrDokumentySprzedazy).StatusDokumentu.Is = True
                CType(fFiltrDokumentySprzedazy.Item, CFiltrDokumentySprzedazy).StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
                fFiltrDokumentySprzedazy.Show()
                Cursor.Current = Cursors.Default
            Case "SPRAWY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SekretariatSprawy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ' The case filter is built from the system date, and only its Data.DataOd is
                ' changed below.
                Dim Item As New CFiltrSprawy(ObjApp.DataSystemowa)
                ' In January the range starts on 1 January so it does not reach into the previous
                ' year. Otherwise it starts 30 days back: 20 February gives 21 January, and 10
                ' January gives 1 January.
                If ObjApp.DataSystemowa.Month = 1 Then
                    Item.Data.DataOd = New Date(ObjApp.DataSystemowa.Year, 1, 1)
                Else
                    Item.Data.DataOd = DateAdd(DateInterval.Day, -30, ObjApp.DataSystemowa)
                End If

                fFiltrSprawy = New frmFiltrSprawy
                ' The filter with its adjusted DataOd is assigned as Item before Show.
                fFiltrSprawy.Item = Item
                fFiltrSprawy.Show()
                Cursor.Current = Cursors.Default
            Case "SPRAWYUSER"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.MojeSprawy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Shows the current user's own cases: assigned to them, not settled (Zalatwiona =
                ' No), reported since 1 January of the system year.
                Dim Item As New CFiltrSprawyUser(ObjApp.DataSystemowa)
                Item.Zleceniobiorca.Is = True
                Item.Zleceniobiorca.Item = ObjApp.CurrentUser
                Item.Data.DataOd = New Date(ObjApp.DataSystemowa.Year, 1, 1)
                Item.Zalatwiona.Is = True
                Item.Zalatwiona.Value = YesNo.No
                ' The wait cursor is set after the filter has been built, so it covers only
                ' creating and showing the form.
                Cursor.Current = Cursors.WaitCursor
                fFiltrSprawyUser = New frmFiltrMojeSprawy
                fFiltrSprawyUser.Item = Item
                fFiltrSprawyUser.Show()
                Cursor.Current = Cursors.Default
            Case "KALKULATORODSETEK"
                ' The interest calculator opens as a modal dialog with no role check and is
                ' disposed when it closes.
                Dim FrmKalk As New frmKalkulatorOdsetek
                FrmKalk.ShowDialog(Me)
                FrmKalk.Dispose()
            Case "FOLDERYPRZESYLEKEMAIL"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fFolderyPrzesylekEmail.Show()
                ObjApp.fFolderyPrzesylekEmail.SetFocus()
                Cursor.Current = Cursors.Default
            Case "PRZESYLKIEMAIL"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The e-mail filter is built for the current user, so the list starts from that
                ' user's messages.
                Dim Item As New CFiltrPrzesylkiEmail(ObjApp.CurrentUser)
                Cursor.Current = Cursors.WaitCursor
                fFiltrPrzesylkiEmail = New frmFiltrPrzesylkiEmail
                fFiltrPrzesylkiEmail.Item = Item
                fFiltrPrzesylkiEmail.Show()
                Cursor.Current = Cursors.Default
            Case "REJESTRYSPRAW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SekretariatDefRejestrySpraw, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRejestrySpraw.Show()
                ObjApp.fRejestrySpraw.SetFocus()
                Cursor.Current = Cursors.Default
            Case "REJESTRYUMOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SekretariatDefRejestryUmow, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRejestryUmow.Show()
                ObjApp.fRejestryUmow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "UMOWY"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SekretariatUmowy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' UMOWY and UMOWYTECH share frmFiltrUmowy and differ only in the register context.
                ' Each is kept in its own field so both can be open at once.
                Dim Item As New CFiltrUmowy(CRejestrUmow.eKontekst.Sekretariat, ObjApp.CurrentUser.Config.DataSystemowa)
                Cursor.Current = Cursors.WaitCursor
                fFiltrUmowy = New frmFiltrUmowy
                fFiltrUmowy.Item = Item
                fFiltrUmowy.Show()
                Cursor.Current = Cursors.Default
            Case "UMOWYTECH"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechnicznyUmowy, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' This is the same filter class with the DzialTechniczny context. It is guarded by
                ' DzialTechnicznyUmowy instead of SekretariatUmowy and kept in fFiltrUmowyTech.
                Dim Item As New CFiltrUmowy(CRejestrUmow.eKontekst.DzialTechniczny, ObjApp.CurrentUser.Config.DataSystemowa)
                Cursor.Current = Cursors.WaitCursor
                fFiltrUmowyTech = New frmFiltrUmowy
                fFiltrUmowyTech.Item = Item
                fFiltrUmowyTech.Show()
                Cursor.Current = Cursors.Default
            Case "SWIADECTWA_ENERGETYCZNE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechSwiadectwaEnergetyczne, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' Energy certificates, the two contract lists and the members list take their date
                ' from CurrentUser.Config.DataSystemowa, where most earlier branches read
                ' ObjApp.DataSystemowa.
                Dim Item As New CFiltrSwiadectwaEnergetyczne(ObjApp.CurrentUser.Config.DataSystemowa)
                Cursor.Current = Cursors.WaitCursor
                fFiltrSwiadectwaEnergetyczne = New FrmFiltrSwiadectwaEnergetyczne
                fFiltrSwiadectwaEnergetyczne.Item = Item
                fFiltrSwiadectwaEnergetyczne.Show()
                Cursor.Current = Cursors.Default
            Case "RODZAJECZLONKOW"
                ' Member types, members, flat statuses and flat person types all share the
                ' DzialCzlonkowski role.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRodzajeCzlonkow.Show()
                ObjApp.fRodzajeCzlonkow.SetFocus()
                Cursor.Current = Cursors.Default
            Case "CZLONKOWIE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Dim Item As New CFiltrCzlonkowie(ObjApp.CurrentUser.Config.DataSystemowa)
                Cursor.Current = Cursors.WaitCursor
                fFiltrCzlonkowie = New frmFiltrCzlonkowie
                fFiltrCzlonkowie.Item = Item
                fFiltrCzlonkowie.Show()
                Cursor.Current = Cursors.Default
            Case "STATUSYLOKALI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fStatusyLokali.Show()
                ObjApp.fStatusyLokali.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RODZAJEOSOBLOKALI"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialCzlonkowski, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRodzajeOsobLokali.Show()
                ObjApp.fRodzajeOsobLokali.SetFocus()
                Cursor.Current = Cursors.Default

            Case "KLUCZEPODZIALOWEKOSZTOW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fKluczePodzialoweKosztow.Show()
                ObjApp.fKluczePodzialoweKosztow.SetFocus()
                Cursor.Current = Cursors.Default


            Case "SPRKRS"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprawozdaniaKRS, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fSprawozdaniaKrs.Show()
                ObjApp.fSprawozdaniaKrs.SetFocus()
                Cursor.Current = Cursors.Default

            Case "GRUPYST"
                ' Each of the eight fixed-asset definition tags from here to SCHEMATYKSST checks
                ' STDefiniowanie. The asset documents and assets lists below use STSrodkiTrwale
                ' instead.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fGrupyST.Show()
                ObjApp.fGrupyST.SetFocus()
                Cursor.Current = Cursors.Default

            Case "PODGRUPYST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fPodgrupyST.Show()
                ObjApp.fPodgrupyST.SetFocus()
                Cursor.Current = Cursors.Default

            Case "SPOSOBYNABYCIAST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fSposobyNabyciaST.Show()
                ObjApp.fSposobyNabyciaST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "MIEJSCAUZYTKOWANIAST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fMiejscaUzytkowaniaST.Show()
                ObjApp.fMiejscaUzytkowaniaST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "METODYAMORTYZACJIST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fMetodyAmortyzacjiST.Show()
                ObjApp.fMetodyAmortyzacjiST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "PRZYCZYNYLIKWIDACJIST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fPrzyczynyLikwidacjiST.Show()
                ObjApp.fPrzyczynyLikwidacjiST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "RODZAJEDOKUMENTOWST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fRodzajeDokumentowST.Show()
                ObjApp.fRodzajeDokumentowST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "SCHEMATYKSST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STDefiniowanie, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fSchematyKsST.Show()
                ObjApp.fSchematyKsST.SetFocus()
                Cursor.Current = Cursors.Default
            Case "DOKUMENTYST"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STSrodkiTrwale, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The fixed-asset filters receive the connection as well as the system date and
                ' period. The form gets them through PVSetItem rather than the Item property used
                ' by the other filters.
                Dim Item As New CFiltrDokumentyST(ObjApp.CurrentUser.Config.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.Db)
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyST = New FrmFiltrDokumentyST
                fFiltrDokumentyST.PVSetItem(Item)
                fFiltrDokumentyST.Show()
                Cursor.Current = Cursors.Default
            Case "SRODKITRWALE"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STSrodkiTrwale, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The assets list is set up like asset documents: the connection, system date and
                ' period go into the filter, and it reaches the form through PVSetItem.
                Dim Item As New CFiltrSrodkiTrwale(ObjApp.CurrentUser.Config.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.Db)
                Cursor.Current = Cursors.WaitCursor
                fFiltrSrodkiTrwale = New FrmFiltrSrodkiTrwale
                fFiltrSrodkiTrwale.PVSetItem(Item)
                fFiltrSrodkiTrwale.Show()
                Cursor.Current = Cursors.Default

            Case "KSEFREADALLEW"
                ' The all-register KSeF download checks no role here. The current user's name and
                ' password are passed to the external module instead. The wait window below takes
                ' the place of a wait cursor.
                Dim Item As New CKsefReadAllParams
                Dim Frm As New FrmKsefReadAllParams
                ' The range defaults to the previous day for both ends, measured from the current
                ' clock rather than the program's system date. The user can change it before
                ' confirming.
                Item.DataOd = Now.AddDays(-1)
                Item.DataDo = Now.AddDays(-1)
                ' The parameters go in through PVSetItem, and the module starts only when the
                ' dialog returns OK. Any other result ends the branch with nothing run.
                Frm.PVSetItem(Item)
                If Frm.ShowDialog(Me) = DialogResult.OK Then
                    ' File.Exists returns False for a missing file and also for an empty or
                    ' invalid path, so all of these lead to the message pointing to the program
                    ' configuration.
                    If IO.File.Exists(ObjApp.Config.KsefApp) Then
                        ' FileVersionInfo reads the version resource of the module file without
                        ' running it.
                        Dim vVersion = FileVersionInfo.GetVersionInfo(ObjApp.Config.KsefApp)
                        ' Version check is an exact string comparison of FileVersion. Any
                        ' difference, including a newer build, stops the download with a prompt to
                        ' install the configured version.
                        If vVersion.FileVersion <> ObjApp.Config.KsefAppVersion Then
                            ' Exit Sub here ends the handler before the duration prompt, so a
                            ' wrong version never reaches the confirmation or starts the module.
                            MsgBox("Niepoprawna wersja modułu Ksef. Zaktualizuj do wersji " & ObjApp.Config.KsefAppVersion, vbExclamation, "Uruchamianie modułu Ksef")
                            Exit Sub
                        End If
                        Dim vCountEw = ObjApp.LicenseOwner.Ewidencje.Count
                        ' Only Yes continues. The prompt warns that downloading to all registers
                        ' can take a long time.
                        If MsgBox("Operacja pobierania dokumentów do wszystkich ewidencji może być długotrwała. Kontynuować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Pobieranie dokumentów do wszystkich ewidencji") = MsgBoxResult.No Then Exit Sub

                        Dim vProcessStartInfo As New System.Diagnostics.ProcessStartInfo
                        ' FileName is the configured path whose existence and version were just
                        ' checked. The year added next is read from ObjApp.Ewidencja.AktOkres, so
                        ' this step also needs an open register.
                        vProcessStartInfo.FileName = ObjApp.Config.KsefApp
                        ' Only the year is passed unencoded. It is an integer and cannot contain a
                        ' space or colon.
                        vProcessStartInfo.Arguments = "Akcja:KsefReadAllEw OkresEw:" & ObjApp.Ewidencja.AktOkres.Rok
                        ' The user name is Base64-encoded for the same reason as the dates: a name
                        ' containing a space would otherwise be split into separate arguments.
                        vProcessStartInfo.Arguments &= " UserName:" & CApp.ToBase64StringUTF8(ObjApp.CurrentUser.Nazwa)
                        ' The password is passed through HasloAsBase64Crypted, not the plain
                        ' Base64 helper used for the other values, so the module receives it in
                        ' that form.
                        vProcessStartInfo.Arguments &= " UserPwd:" & ObjApp.CurrentUser.HasloAsBase64Crypted()
                        ' Dates are formatted to seven fractional digits and then Base64-encoded.
                        ' The formatted text contains a space and colons, and the arguments are
                        ' space-separated "Key:Value" pairs. Base64 output never contains either
                        ' character, so the value reaches the module as one token.
                        vProcessStartInfo.Arguments &= " DataOd:" & CApp.ToBase64StringUTF8(Format(PVMinDate(Item.DataOd), "yyyy-MM-dd HH:mm:ss.fffffff"))
                        ' DataOd passes through PVMinDate and DataDo through PVMaxDate before
                        ' formatting. Seven f digits give ten-millionths of a second, one DateTime
                        ' tick, so the formatted time keeps the full precision of the adjusted
                        ' value.
                        vProcessStartInfo.Arguments &= " DataDo:" & CApp.ToBase64StringUTF8(Format(PVMaxDate(Item.DataDo), "yyyy-MM-dd HH:mm:ss.fffffff"))

                        vProcessStartInfo.CreateNoWindow = True
                        ' The wait window is shown modeless with Me as owner, so it stays above
                        ' the main form while the loop below runs.
                        Dim FrmWait As New FrmKsefWaitWindow
                        FrmWait.Show(Me)
                        Try
                            ' The module is started with the arguments built above, and the wait
                            ' window stays open until it ends or fails to start.
                            Dim vProcess = Process.Start(vProcessStartInfo)
                            ' Polls in one-second steps until the module exits. There is no
                            ' overall limit, so this handler does not return while the module
                            ' keeps running.
                            While Not vProcess.WaitForExit(1000)
                            End While
                            ' The wait window is closed and disposed before the result message on
                            ' the normal path and again in the Catch, so it never stays open
                            ' behind either message.
                            FrmWait.Close()
                            FrmWait.Dispose()
                            ' Exit code 0 is the only success value. Any other code is shown to
                            ' the user as is, and nothing is retried.
                            If vProcess.ExitCode <> 0 Then
                                ' The exit code is appended to the text, so exit code 3 gives a
                                ' message ending in "Kod: 3".
                                Dim vMsg = "Wystąpił problem podczas komunikacji z Ksef. Kod: " & vProcess.ExitCode
                                MsgBox(vMsg, vbExclamation, "Pobieranie z Ksef")
                            Else
                                MsgBox("Pobieranie zakończone.", vbInformation, "Pobieranie")
                            End If
                        Catch ex As Exception
                            FrmWait.Close()
                            FrmWait.Dispose()
                            MsgBox("Wystąpił problem podczas uruchamiania modułu Ksef: " & ex.Message, vbExclamation, "Uruchamianie modułu Ksef")
                        End Try

                    Else
                        ' This is the other outcome of the file existence test. The version check,
                        ' the confirmation and the process start are all skipped.
                        MsgBox("Niepoprawna ścieżka dostępu do modułu Ksef. Sprawdź: Ustawienia->Konfiguracja programu", vbExclamation, "Uruchamianie modułu Ksef")
                    End If

                End If


            Case "DOKUMENTYKSEF"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrDokumentyKsef = New FrmFiltrDokumentyKsef
                ' The KSeF list opens for the buyer context, limited to the minimum and maximum
                ' dates of the user's period.
                fFiltrDokumentyKsef.Item = New CFiltrDokumentyKsef(MdlMain.ObjApp.CurrentUser.Config.Okres.MinDate(), MdlMain.ObjApp.CurrentUser.Config.Okres.MaxDate(), CDokumentKsef.EKontekst.Nabywca)
                fFiltrDokumentyKsef.Show()
                Cursor.Current = Cursors.Default


            Case "ZADANIAKSEF"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                fFiltrZadaniaKsef = New FrmFiltrZadaniaKsef
                ' The KSeF task list uses the same role as the KSeF documents list and starts from
                ' an empty filter.
                fFiltrZadaniaKsef.Item = New CFiltrZadaniaKsef
                fFiltrZadaniaKsef.Show()
                Cursor.Current = Cursors.Default


            Case "DOKUMENYKSEFNIEZATWALLEW"
                ' The cross-register KSeF lists require AllowView, a narrower test than Any used
                ' when opening the single-register KSeF list.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.AllowView) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                ' The query is handed over in parts. Command holds the SELECT list, From the joins
                ' and OrderBy the sort column, and WhereItems collects the conditions added
                ' afterwards.
                Dim vSqlCmd As New CSqlCommand
                ' The Ksiegi column is 'Tak' when some ledger document in tbDokumenty carries the
                ' same KsefNumber, and 'Nie' when the LEFT JOIN found none. If two ledger
                ' documents share one KsefNumber, the KSeF document appears once per match.
                vSqlCmd.Command = "SELECT DK.Id, CASE WHEN DOKKS.KsefNumber IS NULL THEN 'Nie' ELSE 'Tak'  END AS Ksiegi, DK.StatusWewOpis, DK.PermanentStorageDate, DK.DataWyslaniaOdebrania, DK.KsefNumber, DK.SellerName, DK.BuyerName, DK.InvoiceNumber, DK.NetAmount, DK.VatAmount, DK.GrossAmount, DK.Opis AS Opis"
                ' Rows are taken from tbDokumentyKsef. tbDokumenty is joined only to fill the
                ' Ksiegi column here, and in the unposted list also to find documents with no
                ' ledger entry.
                vSqlCmd.From = "FROM tbDokumentyKsef DK LEFT JOIN tbDokumenty DOKKS ON DK.KsefNumber = DOKKS.KsefNumber"
                vSqlCmd.OrderBy = "DK.PermanentStorageDate"
                ' The enum is concatenated with &, so its numeric value is written into the SQL,
                ' not its name. Renumbering CDokumentKsef.EStatusWew would change which rows this
                ' filter selects.
                vSqlCmd.WhereItems.Add("DK.StatusWew=" & CDokumentKsef.EStatusWew.Brak)
                ' Rows are gathered from every register of the license owner for the system date's
                ' year. The role is passed so registers where the user lacks it can be skipped.
                Dim Item As New CUniListDokKsefNieZatwAllEw(ObjApp.LicenseOwner.EwidencjeAsCCollection, Year(ObjApp.DataSystemowa), vSqlCmd, CSecurityRoles.eRoleValue.KsefDokumentyKsef)
                ' Only seven columns are listed. Id, Ksiegi, StatusWewOpis, DataWyslaniaOdebrania,
                ' KsefNumber and BuyerName are selected by the query but get no column here. The
                ' date column uses the yyyy-MM-dd mask.
                Item.AddColumn("Data dok.", "PermanentStorageDate", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                Item.AddColumn("Sprzedawca", "SellerName", 150, HorizontalAlignment.Left)
                Item.AddColumn("Nr dokumentu", "InvoiceNumber", 120, HorizontalAlignment.Left)
                ' Amount columns use a grouped two-decimal mask, so 1234567.5 is shown as 1 234
                ' 567.50.
                Item.AddColumn("Wart. netto", "NetAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Wart. vat", "VatAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Wart. brutto", "GrossAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Opis", "Opis", 250, HorizontalAlignment.Left)
                ' Me.Cursor is the form's own cursor property and stays until changed, unlike
                ' Cursor.Current. It is set back as soon as FillDataTable returns.
                Me.Cursor = Cursors.WaitCursor
                Item.FillDataTable()
                Me.Cursor = Cursors.Default
                Dim FrmUniList As frmUniListAllEw = Nothing
                ' The list form is created only after the data table is filled. It is then given
                ' the item and asked to fill its controls, and only after that is the title set.
                FrmUniList = New frmUniListAllEw
                FrmUniList.PVSetItem(Item)
                ' PVFillFormControls runs after PVSetItem, so the controls are filled from the
                ' item just given.
                FrmUniList.PVFillFormControls()
                FrmUniList.Text = "Dokumenty Ksef - nie zatwierdzone"
                ' Only OK leads to a switch of register. Closing the list any other way just
                ' disposes it below.
                If FrmUniList.ShowDialog(Me) = DialogResult.OK Then
                    ' Item is taken back from the form after OK, so the return value read next is
                    ' the one the list recorded for the chosen row.
                    Item = FrmUniList.Item
                    ' GetRetValue("SymbolEwidencji") names the register the chosen row came from.
                    ' The switch is offered only when that symbol resolves to one of the license
                    ' owner's registers.
                    Dim WsEwidencja = ObjApp.LicenseOwner.Ewidencje(Item.GetRetValue("SymbolEwidencji"))
                    ' A lookup that yields Nothing ends the branch without a prompt, and the list
                    ' is still disposed below.
                    If Not IsNothing(WsEwidencja) Then
                        If MsgBox("Czy chcesz przełączyć się na ewidencję """ & WsEwidencja.Nazwa & """?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana ewidencji") = MsgBoxResult.Yes Then
                            ' A False from CloseAllChildForms abandons the switch, leaving the
                            ' current register open and unchanged.
                            If CloseAllChildForms() Then
                                ' The period to open is picked by the year of the system date, not
                                ' by the year of the row chosen in the list.
                                Dim InRok As Integer = Year(ObjApp.DataSystemowa)
                                Me.Cursor = Cursors.WaitCursor
                                ' The current register is closed before the chosen one is opened.
                                ' If OtworzEwidencje fails, only its message is shown and no
                                ' register remains open.
                                ObjApp.Db.ZamknijEwidencje()
                                ' The register is opened with the period of the system date's year
                                ' taken from its Okresy, using the current user name and password
                                ' kept by ObjApp.
                                vRet = ObjApp.Db.OtworzEwidencje(WsEwidencja, WsEwidencja.Okresy.ItemByRok(InRok), ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
                                Me.Cursor = Cursors.Default
                                If vRet.BResult Then
                                    ' Rights are checked again after the switch, against
                                    ' CurrentUser as it stands once the chosen register is open.
                                    ' The list itself was filtered by role before the switch.
                                    If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.Any) Then
                                        MsgBox("Brak wystarczających uprawnień.")
                                        ' The list is disposed before Exit Sub, because leaving
                                        ' here skips the Dispose at the end of the branch.
                                        FrmUniList.Dispose()
                                        Exit Sub
                                    End If
                                    Cursor.Current = Cursors.WaitCursor
                                    ' Filter is assigned before Show and FillDataGrid, so the grid
                                    ' loads with the Brak status and the period of the newly
                                    ' opened register.
                                    ObjApp.fDokumentyKsef.Filtr = New CFiltrDokumentyKsef(CDokumentKsef.EStatusWew.Brak, ObjApp.UserConfig.Okres.MinDate(), ObjApp.UserConfig.Okres.MaxDate(), CDokumentKsef.EKontekst.Nabywca)
                                    ObjApp.fDokumentyKsef.Show()
                                    ObjApp.fDokumentyKsef.FillDataGrid()
                                    Cursor.Current = Cursors.Default
                                Else
                                    ' A failed switch shows the returned message with an
                                    ' information icon. The list is then disposed below.
                                    vRet.MessageBox("Zmiana ewidencji", MsgBoxStyle.Information)
                                End If
                            End If

                        End If
                    End If

                End If
                ' The list form is disposed on every path that reaches here, including when the
                ' user declines the switch.
                FrmUniList.Dispose()

            Case "DOKUMENYKSEFKSIEGINIEALLEW"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.AllowView) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Dim vSqlCmd As New CSqlCommand
                ' The SELECT, FROM and sort order match the unapproved list. Only the WHERE
                ' condition, the list class and the title differ.
                vSqlCmd.Command = "SELECT DK.Id, CASE WHEN DOKKS.KsefNumber IS NULL THEN 'Nie' ELSE 'Tak'  END AS Ksiegi, DK.StatusWewOpis, DK.PermanentStorageDate, DK.DataWyslaniaOdebrania, DK.KsefNumber, DK.SellerName, DK.BuyerName, DK.InvoiceNumber, DK.NetAmount, DK.VatAmount, DK.GrossAmount, DK.Opis AS Opis"
                vSqlCmd.From = "FROM tbDokumentyKsef DK LEFT JOIN tbDokumenty DOKKS ON DK.KsefNumber = DOKKS.KsefNumber"
                vSqlCmd.OrderBy = "DK.PermanentStorageDate"
                ' Keeps only KSeF documents for which the LEFT JOIN found no ledger document with
                ' the same KsefNumber. These are the ones not yet entered in the books, whatever
                ' their StatusWew.
                vSqlCmd.WhereItems.Add("DOKKS.KsefNumber IS NULL")
                ' This list uses the general CUniListAllEw rather than the class used for
                ' unapproved documents. The same role is passed so registers can be skipped.
                Dim Item As New CUniListAllEw(ObjApp.LicenseOwner.EwidencjeAsCCollection, Year(ObjApp.DataSystemowa), vSqlCmd, CSecurityRoles.eRoleValue.KsefDokumentyKsef)
                Item.AddColumn("Data dok.", "PermanentStorageDate", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                Item.AddColumn("Sprzedawca", "SellerName", 150, HorizontalAlignment.Left)
                Item.AddColumn("Nr dokumentu", "InvoiceNumber", 120, HorizontalAlignment.Left)
                Item.AddColumn("Wart. netto", "NetAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Wart. vat", "VatAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Wart. brutto", "GrossAmount", 80, HorizontalAlignment.Right, "### ### ##0.00")
                Item.AddColumn("Opis", "Opis", 250, HorizontalAlignment.Left)
                Me.Cursor = Cursors.WaitCursor
                Item.FillDataTable()
                Me.Cursor = Cursors.Default
                Dim FrmUniList As frmUniListAllEw = Nothing
                FrmUniList = New frmUniListAllEw
                FrmUniList.PVSetItem(Item)
                FrmUniList.PVFillFormControls()
                FrmUniList.Text = "Dokumenty Ksef - nie zaksięgowane"
                If FrmUniList.ShowDialog(Me) = DialogResult.OK Then
                    Item = FrmUniList.Item
                    Dim WsEwidencja = ObjApp.LicenseOwner.Ewidencje(Item.GetRetValue("SymbolEwidencji"))
                    If Not IsNothing(WsEwidencja) Then
                        If MsgBox("Czy chcesz przełączyć się na ewidencję """ & WsEwidencja.Nazwa & """?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana ewidencji") = MsgBoxResult.Yes Then
                            If CloseAllChildForms() Then
                                Dim InRok As Integer = Year(ObjApp.DataSystemowa)
                                Me.Cursor = Cursors.WaitCursor
                                ObjApp.Db.ZamknijEwidencje()
                                vRet = ObjApp.Db.OtworzEwidencje(WsEwidencja, WsEwidencja.Okresy.ItemByRok(InRok), ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
                                Me.Cursor = Cursors.Default
                                If vRet.BResult Then
                                    ' As in the unapproved list, rights are checked again after
                                    ' the switch with Any, and refusal disposes the list before
                                    ' leaving.
                                    If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.Any) Then
                                        MsgBox("Brak wystarczających uprawnień.")
                                        ' The list is disposed here for the same reason as in the
                                        ' unapproved list: Exit Sub bypasses the final Dispose.
                                        FrmUniList.Dispose()
                                        Exit Sub
                                    End If
                                    Cursor.Current = Cursors.WaitCursor
                                    ' Same switch as the unapproved list, but the filter is built
                                    ' with YesNo.No instead of a status value, matching the "not
                                    ' posted" query above.
                                    ObjApp.fDokumentyKsef.Filtr = New CFiltrDokumentyKsef(CApp.YesNo.No, ObjApp.UserConfig.Okres.MinDate(), ObjApp.UserConfig.Okres.MaxDate(), CDokumentKsef.EKontekst.Nabywca)
                                    ObjApp.fDokumentyKsef.Show()
                                    ObjApp.fDokumentyKsef.FillDataGrid()
                                    Cursor.Current = Cursors.Default
                                Else
                                    vRet.MessageBox("Zmiana ewidencji", MsgBoxStyle.Information)
                                End If
                            End If

                        End If
                    End If

                End If
                FrmUniList.Dispose()

            Case "WZORCEDOKKSEF"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.Any) Then
                    ' This message names the required role. The other refusals in this handler
                    ' give only the generic text.
                    MsgBox("Brak wystarczających uprawnień. Wymagane uprawnienie: Dokumenty księgowe.")
                    Exit Sub
                End If
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fWzorceDokKsef.Show()
                ObjApp.fWzorceDokKsef.SetFocus()
                Cursor.Current = Cursors.Default

            Case "USTERKIALLEW"
                ' The list variable is declared before the role check, and a refusal exits before
                ' any form is created, so that path has nothing to dispose.
                Dim FrmUniList As frmUniListAllEw = Nothing
                ' Defects across registers require AllowView on DzialTechUsterki, and only open
                ' ones (Status = Open) are listed, oldest report first.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechUsterki, CUserSecurityRole.eRoleType.AllowView) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Dim vSqlCmd As New CSqlCommand
                ' The Ids of defect type, building and flat are selected alongside their names,
                ' but only five fields are given columns below.
                vSqlCmd.Command = "SELECT tbUsterki.Id, tbUsterki.IdTypuUsterki, tbTypyUsterek.Nazwa AS NazwaTypuUsterki, tbUsterki.IdBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbUsterki.IdLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbLokale.NrLokalu, tbUsterki.Lokalizacja, tbUsterki.NrDokumentu, tbUsterki.DataZgl, tbUsterki.Status, tbUsterki.OpisZgl"
                ' Join shape decides which defects appear. tbUsterki INNER JOIN tbTypyUsterek
                ' drops any defect whose IdTypuUsterki has no matching type. The LEFT join to
                ' tbBudynki keeps defects with no building. The outer RIGHT OUTER JOIN from
                ' tbLokale/tbTypyLokali keeps defects with no flat or no flat type, leaving
                ' NrLokalu and NazwaTypuLokalu NULL. Changing either RIGHT join to INNER would
                ' hide every defect not tied to a flat.
                vSqlCmd.From = "FROM  tbTypyLokali RIGHT OUTER JOIN tbLokale ON tbTypyLokali.Id = tbLokale.IdTypuLokalu RIGHT OUTER JOIN tbUsterki INNER JOIN tbTypyUsterek ON tbUsterki.IdTypuUsterki = tbTypyUsterek.Id LEFT OUTER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id ON tbLokale.Id = tbUsterki.IdLokalu"
                ' CUsterka.EStatus.Zgloszona is concatenated as its number, so the condition
                ' compares Status with the enum's numeric value. Renumbering that enum would
                ' change which defects are listed.
                vSqlCmd.WhereItems.Add("tbUsterki.Status = " & CUsterka.EStatus.Zgloszona)
                vSqlCmd.OrderBy = "ORDER BY tbUsterki.DataZgl"
                ' Rows come from every register of the license owner for the system date's year,
                ' with DzialTechUsterki passed as the role for skipping registers.
                Dim Item As New CUniListAllEw(ObjApp.LicenseOwner.EwidencjeAsCCollection, Year(ObjApp.DataSystemowa), vSqlCmd, CSecurityRoles.eRoleValue.DzialTechUsterki)
                Item.AddColumn("Typ usterki", "NazwaTypuUsterki", 150, HorizontalAlignment.Left)
                Item.AddColumn("Data zgł.", "DataZgl", 80, HorizontalAlignment.Center, "yyyy-MM-dd")
                Item.AddColumn("Nr zgłoszenia", "NrDokumentu", 80, HorizontalAlignment.Left)
                Item.AddColumn("Lokalizacja", "Lokalizacja", 250, HorizontalAlignment.Left)
                Item.AddColumn("Opis zgł.", "OpisZgl", 250, HorizontalAlignment.Left)

                Me.Cursor = Cursors.WaitCursor
                Item.FillDataTable()
                Me.Cursor = Cursors.Default

                FrmUniList = New frmUniListAllEw
                FrmUniList.PVSetItem(Item)
                FrmUniList.PVFillFormControls()
                ' OK on a defect leads to the same register switch as the KSeF lists: confirm,
                ' close child forms, close the current register, then open the chosen one for the
                ' system year.
                If FrmUniList.ShowDialog(Me) = DialogResult.OK Then
                    Item = FrmUniList.Item
                    Dim WsEwidencja = ObjApp.LicenseOwner.Ewidencje(Item.GetRetValue("SymbolEwidencji"))
                    If Not IsNothing(WsEwidencja) Then
                        If MsgBox("Czy chcesz przełączyć się na ewidencję """ & WsEwidencja.Nazwa & """?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana ewidencji") = MsgBoxResult.Yes Then
                            If CloseAllChildForms() Then
                                Dim InRok As Integer = Year(ObjApp.DataSystemowa)
                                Me.Cursor = Cursors.WaitCursor
                                ObjApp.Db.ZamknijEwidencje()
                                vRet = ObjApp.Db.OtworzEwidencje(WsEwidencja, WsEwidencja.Okresy.ItemByRok(InRok), ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
                                Me.Cursor = Cursors.Default
                                If vRet.BResult Then
                                    ' Re-enters this handler with that menu item, so its own role
                                    ' check and form opening run against the register just opened.
                                    MnuCtx_Click(CtxMnuDzialTechUsterki, New EventArgs)
                                Else
                                    vRet.MessageBox("Zmiana ewidencji", MsgBoxStyle.Information)
                                End If
                            End If
                        End If
                    End If
                End If
                ' The list is disposed on every path that reaches this point, since no path in
                ' this branch exits early after the form is created.
                FrmUniList.Dispose()

            Case "SEARCHALLEW"
                ' As with the defect list, the variable is declared before the role check, so a
                ' refusal has no form to dispose.
                Dim FrmUniList As frmUniListAllEw = Nothing
                ' The search across all registers needs AllowView on Search, narrower than the Any
                ' right checked by the single-register search.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Search, CUserSecurityRole.eRoleType.AllowView) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If
                Dim SzukanaFraza = ""
                ' InputBox returns the typed text, and the prompt tells the user which fields are
                ' searched: name, street, post office, NIP and e-mail.
                SzukanaFraza = InputBox("Podaj szukaną frazę (nazwa, ulica, poczta, nip, e-mail)", "Znajdź przeszukując wszystkie ewidencje")
                ' InputBox returns an empty string both for Cancel and for an empty entry, so both
                ' end the search without querying any register.
                If SzukanaFraza = "" Then Exit Sub
                ' The phrase is upper-cased to match the UPPER() columns. Single quotes are
                ' doubled so an apostrophe in a name does not end the SQL literal. % and _ typed
                ' by the user still act as LIKE wildcards.
                Dim Fraza = Replace(UCase(SzukanaFraza), "'", "''")
                ' For an entry of o'hara the phrase becomes O''HARA, so each condition reads LIKE
                ' '%O''HARA%'. Because both sides are upper-cased, it matches O'Hara in any letter
                ' case.
                Dim vSqlCmd As New CSqlCommand
                vSqlCmd.Command = "SELECT Id, Nazwa, Ulica, Poczta, Nip, EMail"
                vSqlCmd.From = "FROM tbPozycjeSlownikow"
                vSqlCmd.OrderBy = "ORDER BY Nazwa"
                ' All five OR conditions sit in a single WhereItems entry, so they stay grouped
                ' together if CSqlCommand joins several entries with AND.
                vSqlCmd.WhereItems.Add("UPPER(Nazwa) LIKE '%" & Fraza & "%' OR UPPER(Ulica) LIKE '%" & Fraza & "%' OR UPPER(Poczta) LIKE '%" & Fraza & "%' OR UPPER(Nip) LIKE '%" & Fraza & "%' OR UPPER(Email) LIKE '%" & Fraza & "%'")
                ' Registers are filtered by the Search role passed here, and rows are gathered for
                ' the system date's year from every register of the license owner.
                Dim Item As New CUniListAllEw(ObjApp.LicenseOwner.EwidencjeAsCCollection, Year(ObjApp.DataSystemowa), vSqlCmd, CSecurityRoles.eRoleValue.Search)
                Item.AddColumn("Nazwa", "Nazwa", 250, HorizontalAlignment.Left)
                Item.AddColumn("Ulica", "Ulica", 200, HorizontalAlignment.Left)
                Item.AddColumn("Poczta", "Poczta", 150, HorizontalAlignment.Left)
                Item.AddColumn("Nip", "Nip", 80, HorizontalAlignment.Left)
                Item.AddColumn("E-mail.", "Email", 150, HorizontalAlignment.Left)
                Me.Cursor = Cursors.WaitCursor
                Item.FillDataTable()
                Me.Cursor = Cursors.Default
                FrmUniList = New frmUniListAllEw
                FrmUniList.PVSetItem(Item)
                FrmUniList.PVFillFormControls()
                ' The list's own find box is disabled. The rows come only from the phrase entered
                ' above, across every register of the license owner.
                FrmUniList.TxtFind.Enabled = False
                ' After OK the chosen row's register symbol is looked up among the license owner's
                ' registers. An unknown symbol ends the branch with no prompt.
                If FrmUniList.ShowDialog(Me) = DialogResult.OK Then
                    Item = FrmUniList.Item
                    Dim WsEwidencja = ObjApp.LicenseOwner.Ewidencje(Item.GetRetValue("SymbolEwidencji"))
                    If Not IsNothing(WsEwidencja) Then
                        If MsgBox("Czy chcesz przełączyć się na ewidencję """ & WsEwidencja.Nazwa & """?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Zmiana ewidencji") = MsgBoxResult.Yes Then
                            ' As in the other cross-register lists, a False from
                            ' CloseAllChildForms abandons the switch with the current register
                            ' still open.
                            If CloseAllChildForms() Then
                                Dim InRok As Integer = Year(ObjApp.DataSystemowa)
                                Me.Cursor = Cursors.WaitCursor
                                ObjApp.Db.ZamknijEwidencje()
                                vRet = ObjApp.Db.OtworzEwidencje(WsEwidencja, WsEwidencja.Okresy.ItemByRok(InRok), ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)
                                Me.Cursor = Cursors.Default
                                ' After a successful switch nothing else is opened. The user is
                                ' left in the chosen register with no child forms.
                                If Not vRet.BResult Then vRet.MessageBox("Zmiana ewidencji", MsgBoxStyle.Information)
                            End If
                        End If
                    End If

                End If
                ' No path in this branch exits after the list form is created, so this single
                ' Dispose covers every outcome.
                FrmUniList.Dispose()

        End Select
    End Sub

End Class
