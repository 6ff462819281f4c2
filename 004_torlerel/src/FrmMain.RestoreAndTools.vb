' Part of the main MDI form that backs up and restores SQL Server databases, reacts to events from
' the child forms it opens, and offers help, screen capture, bulk e-mail and password tools. Child
' forms are kept in WithEvents fields. Each PVFormEvent handler sets its field to Nothing on
' close, so the next menu action creates a fresh instance. Bulk e-mail has two steps:
' NewEmailTemplate builds a template and shows it for editing, and the template form's OK event
' passes it to EmailTemplateSendAsync. The ObjSmtpTools field is set only while a send is running,
' and both e-mail entry points use it to refuse a second concurrent send.
Imports PVCrypt
Imports PvXsdTools
Imports System.Web.Services
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.ServiceProcess
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.FileIO
Imports QrCodeGenerator
Imports System.Drawing.Printing
Imports System.Xml.Serialization

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Właściwości formurarza"

    ''' <summary>
    ''' A parameterless Sub signature, the same shape as ChkUpdate below.
    ''' </summary>
    Delegate Sub ChkUpdateDelegate()

#End Region

#Region " Backup Baz danych "

    ''' <summary>
    ''' Backs up the configuration database, then every year database of every register, then the
    ''' linked-documents database, and reports all outcomes in one info list. lStrPath is joined
    ''' directly to the file name, so it must already end with a path separator. The returned CRet
    ''' is whichever result was assigned last, so an earlier failure can be hidden by a later
    ''' success.
    ''' </summary>
    Private Function tbBackupFullDb(ByVal lStrPath As String) As CRet
        Dim lObjRet As New CRet
        Dim lObjEwidencja As CEwidencja
        Dim lStrFileName As String = ""
        Dim lStrPathName As String = ""
        Dim lObjDatabaseTools As New CDatabaseTools
        Dim lObjLogOnInfo As New CLogOnInfo("")
        Dim lObjInfoList As New CRet
        Dim lFrmProgres As New frmProgress
        Dim lFrmInfo As frmInfoList

        lFrmProgres.AllowCancel = False
        lFrmProgres.ItemProgress = New CProgress(0, "Proszę czekać ...", "Wykonywanie kopii")
        lFrmProgres.Show()

        ' A single 14-digit yyyyMMddHHmmss stamp is taken once and shared by every file in this
        ' run. All .bak files from one full backup therefore carry the same suffix and can be
        ' matched up later.
        lStrFileName = Format(Now, "yyyyMMddHHmmss")

        lStrPathName = lStrPath & ObjApp.MainConfig.CfgDatabaseName & "_" & lStrFileName & ".bak"

        'Backup bazy danych konfiguracji
        Cursor.Current = Cursors.WaitCursor
        ' Server, computer and credentials are copied from the main configuration, and this one
        ' logon object is reused for every register backup. Only DatabaseName changes per year, so
        ' all those databases must live on the same server under the same login.
        lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
        lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
        lObjLogOnInfo.DatabaseName = ObjApp.MainConfig.CfgDatabaseName
        lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
        lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

        lObjRet = lObjDatabaseTools.BackupDatabase(lObjLogOnInfo, lStrPathName)
        Cursor.Current = Cursors.Default

        If lObjRet.BResult Then
            lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia bazy danych konfiguracji wykonana do pliku: " & lStrPathName))
        Else
            lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy: " & ObjApp.MainConfig.CfgDatabaseName & ". " & lObjRet(0)))
        End If

        ' Register backups run only when the configuration backup succeeded. Otherwise a single
        ' warning explaining the skip is added instead.
        If lObjRet.BResult Then

            'Backup baz danych ewidencji

            Cursor.Current = Cursors.WaitCursor
            For Each lObjEwidencja In ObjApp.MainConfig.LicenseOwner.Ewidencje
                For Each lObjOkres As COkresEwidencji In lObjEwidencja.Okresy
                    ' The register indexed by year yields that year's database name, which serves
                    ' as both the file prefix and the target database. For example, a folder
                    ' "X:\Kopie\" and a database named "Ew2" give "X:\Kopie\Ew2_<stamp>.bak". A
                    ' failure for one year is recorded and the loop continues with the remaining
                    ' years.
                    lStrPathName = lStrPath & lObjEwidencja(lObjOkres.Rok) & "_" & lStrFileName & ".bak"
                    lObjLogOnInfo.DatabaseName = lObjEwidencja(lObjOkres.Rok)
                    lFrmProgres.ItemProgress = New CProgress(0, "Tworzenie kopii ewidencji: " & lObjEwidencja.Nazwa & ". Proszę czekać ...", "Wykonywanie kopii")
                    lObjRet = lObjDatabaseTools.BackupDatabase(lObjLogOnInfo, lStrPathName)
                    If lObjRet.BResult Then
                        lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia danych roku " & lObjOkres.Rok & " ewidencji: " & lObjEwidencja.Nazwa & " wykonana do pliku: " & lStrPathName))
                    Else
                        lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy: " & lObjEwidencja(lObjOkres.Rok) & ". " & lObjRet(0)))
                    End If
                Next
            Next
            Cursor.Current = Cursors.Default

        Else
            lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie wykonano kopii baz danych ewidencji! " & lObjRet(0)))
        End If

        'Backup bazy dokumentów połączonych
        If ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes Then
            ' The linked-documents database is backed up only when the licence enables it and its
            ' connection check passes. A failed check adds no info item but still becomes the
            ' returned result. This step runs even if the earlier backups failed.
            lObjRet = ObjApp.LicenseOwner.DokZewnChkCnn
            If lObjRet.BResult Then
                Cursor.Current = Cursors.WaitCursor
                lStrPathName = lStrPath & ObjApp.LicenseOwner.DokZewnDatabaseName & "_" & lStrFileName & ".bak"
                lFrmProgres.ItemProgress = New CProgress(0, "Tworzenie kopii bazy danych dokumentów połączonych. Proszę czekać ...", "Wykonywanie kopii")
                lObjRet = lObjDatabaseTools.BackupDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo, lStrPathName)
                If lObjRet.BResult Then
                    lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia bazy danych dokumentów połączonych wykonana do pliku: " & lStrPathName))
                Else
                    lObjInfoList.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy danych dokumentów połączonych: " & ObjApp.LicenseOwner.DokZewnDatabaseName & ". " & lObjRet(0)))
                End If
                Cursor.Current = Cursors.Default
            End If
        End If

        ' The progress window is closed before the summary list is shown, so the list is not
        ' hidden behind it.
        If Not IsNothing(lFrmProgres) Then
            lFrmProgres.Close()
            lFrmProgres = Nothing
        End If

        lFrmInfo = New frmInfoList()
        lFrmInfo.Item = lObjInfoList.InfoItems
        lFrmInfo.Show()
        lFrmInfo.PVSetFocus("DEFAULT")

        Return lObjRet
    End Function

    ''' <summary>
    ''' Opens the backup-file selection form for the main configuration server. ConfigureXp_cmdshell
    ''' is called on the same logon before the form is shown, and the form works from that logon
    ''' through the CBackupFileInfo item.
    ''' </summary>
    Private Sub tbRestore()
        Dim lObjBackupFiles As New CBackupFileInfo
        Dim lObjTools As New CDatabaseTools

        Cursor.Current = Cursors.WaitCursor
        fBackupFile = New frmBackupFile
        lObjBackupFiles.LogOnInfo = ObjApp.MainConfig.LogOnInfo
        lObjTools.ConfigureXp_cmdshell(ObjApp.MainConfig.LogOnInfo)
        fBackupFile.Item = lObjBackupFiles
        fBackupFile.Show()
        fBackupFile.Activate()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores every register backup found in a folder the user picks, after an explicit Yes on a
    ''' prompt that defaults to No. Cancelling the dialog, an empty path or answering No returns a
    ''' fresh CRet with no further action.
    ''' </summary>
    Private Function tbRestoreAll() As CRet
        Dim lObjRet As New CRet
        Dim lObjDatabaseTools As New CDatabaseTools
        Dim lStrFolder As String = ""

        If DlgBackupFolders.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If DlgBackupFolders.SelectedPath <> "" Then
                Dim lStrPrompt As String
                lStrFolder = DlgBackupFolders.SelectedPath
                lStrPrompt = "Uwaga! Funkcja przywraca wyłącznie kopie danych ewidencji. Kopię konfiguracji oraz ew. kopie innych baz danych musisz odtworzyć indywidualnie."
                If MsgBox(lStrPrompt & vbCrLf & "Przywrócenie danych z kopii jest nieodwracalne!" & vbCrLf & "Czy na pewno chcesz odtworzyć dane ze wszystkich plików kopii ewidencji z katalogu " & lStrFolder & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Exclamation, "Odtwarzanie danych z kopii") = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The shared connection is switched to master before restoring, so it does not
                    ' hold any of the databases being replaced. Afterwards it switches back to the
                    ' configuration database.
                    ObjApp.MainConfig.Db.ExecuteNonQuerySqlCommand("USE master")
                    lObjRet = lObjDatabaseTools.RestoreDatabases(lStrFolder)
                    Cursor.Current = Cursors.Default
                    ' The closing bracket is doubled so the name stays a single bracketed
                    ' identifier; for example "A]B" becomes "USE [A]]B]".
                    ObjApp.MainConfig.Db.ExecuteNonQuerySqlCommand("USE [" & Replace(ObjApp.MainConfig.CfgDatabaseName, "]", "]]") & "]")
                    Dim lfrmInfoList As New frmInfoList
                    lfrmInfoList.Item = lObjRet.InfoItems
                    lfrmInfoList.Show()
                    lfrmInfoList.PVSetFocus("")
                End If
            End If
        End If

        Return lObjRet
    End Function

#End Region

#Region " Event Formularzy "

    ''' <summary>
    ''' The child-form handlers below share one rule: on FORM_EVENT_CLOSE they clear their
    ''' WithEvents field, which releases the form and lets it be opened again.
    ''' </summary>
    Private Sub fNaliczanie_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fNaliczanie.PVFormEvent
        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fNaliczanie = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' On OK the chosen server folder supplies the directory for the configuration backup. The form
    ''' is closed and released before the backup starts. The file name follows the same
    ''' name_yyyyMMddHHmmss.bak pattern as the full backup.
    ''' </summary>
    Private Sub fCfgBackupFile_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fCfgBackupFile.PVFormEvent
        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjServerFolder As CServerFolder

                lObjServerFolder = e.Item
                fCfgBackupFile.Close()
                fCfgBackupFile = Nothing
                tbCfgBackup(lObjServerFolder.RetPath & ObjApp.MainConfig.CfgDatabaseName & "_" & Format(Now, "yyyyMMddHHmmss") & ".bak")

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fCfgBackupFile = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' Same flow as the configuration backup, except the file is named after the currently open
    ''' database from ObjApp.Db.LogOnInfo and passed to tbBackup.
    ''' </summary>
    Private Sub fDatabaseBackupFile_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDatabaseBackupFile.PVFormEvent
        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjServerFolder As CServerFolder

                lObjServerFolder = e.Item
                fDatabaseBackupFile.Close()
                fDatabaseBackupFile = Nothing
                tbBackup(lObjServerFolder.RetPath & ObjApp.Db.LogOnInfo.DatabaseName & "_" & Format(Now, "yyyyMMddHHmmss") & ".bak")

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDatabaseBackupFile = Nothing

        End Select
    End Sub

    Private Sub fDokZewnCfg_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokZewnCfg.PVFormEvent
        Select Case e.Event

            ' OK saves the licence owner settings but leaves the form open; only the CLOSE event
            ' releases it.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ObjApp.LicenseOwner.Save()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDokZewnCfg = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' Switches the open register to another accounting year, which arrives on OK as a CAnyValue
    ''' read through Int16Value. The switch happens only if every MDI child can be closed. If not,
    ''' nothing changes, but the field is still released.
    ''' </summary>
    Private Sub fZmienRok_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZmienRok.PVFormEvent
        Dim lObjRet As New CRet
        Dim lObjOldEwidencja As CEwidencja
        Dim lObjRokObrachunkowy As CAnyValue

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjRokObrachunkowy = e.Item
                If Me.CloseAllChildForms Then
                    Cursor = Cursors.WaitCursor

                    ' The register is looked up again by the symbol of the one currently open,
                    ' before that one is closed. The same register is then reopened for the period
                    ' matching the chosen year, under the current user's credentials.
                    lObjOldEwidencja = ObjApp.MainConfig.LicenseOwner.Ewidencje.ItemBySymbolEwidencji(ObjApp.Ewidencja.Symbol)
                    ObjApp.Db.ZamknijEwidencje()
                    lObjRet = ObjApp.Db.OtworzEwidencje(lObjOldEwidencja, lObjOldEwidencja.Okresy.ItemByRok(lObjRokObrachunkowy.Int16Value), ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, True)

                    Cursor = Cursors.Default
                    If Not lObjRet.BResult Then
                        lObjRet.MessageBox("Zmiana roku", MsgBoxStyle.Information)
                    End If

                End If

                fZmienRok = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZmienRok = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' These three handlers release their form on any event, not only on close.
    ''' </summary>
    Private Sub fRegister_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fRegister.PVFormEvent
        fRegister = Nothing
    End Sub

    Private Sub fPvRegister_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPvRegister.PVFormEvent
        fPvRegister = Nothing
    End Sub

    Private Sub fPrintPrzelew_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintPrzelew.PVFormEvent
        fPrintPrzelew = Nothing
    End Sub

#End Region

#Region "Help and Tools functions"

    ''' <summary>
    ''' F1 opens help keyed by the active MDI child's Name, or by "frmMain" when no child is active.
    ''' </summary>
    Private Sub FrmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        'showHelp
        If e.KeyCode = Keys.F1 Then
            If Not IsNothing(Me.ActiveMdiChild) Then
                ShowHelp(Me.ActiveMdiChild.Name, "")
            Else
                ShowHelp("frmMain", "")
            End If
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Copies the screen area under the active MDI child, using the main form's graphics, into a
    ''' bitmap the size of the child. It saves the bitmap as a JPEG named after the child's Name in
    ''' a fixed network folder, after the user answers Yes.
    ''' </summary>
    Private Sub CaptureActiveForm()
        Dim lObjChildForm As Form
        Dim lGr As System.Drawing.Graphics
        Dim lBm As System.Drawing.Bitmap
        Dim lGra As System.Drawing.Graphics
        Dim ldhc As IntPtr
        Dim lhdc As IntPtr

        If Not IsNothing(Me.ActiveMdiChild) Then
            lObjChildForm = Me.ActiveMdiChild
            If MsgBox("Zapisać obraz bieżącego okna?", MsgBoxStyle.YesNo, "Zapis") = MsgBoxResult.Yes Then
                lGr = Me.CreateGraphics
                lBm = New System.Drawing.Bitmap(lObjChildForm.Width, lObjChildForm.Height, lGr)
                lGra = Graphics.FromImage(lBm)
                ldhc = lGr.GetHdc()
                lhdc = lGra.GetHdc()
                ' The source point is the child's Left and Top offset by 2 pixels, in the main
                ' form's coordinates.
                BitBlt(lhdc, 0, 0, lObjChildForm.Width, lObjChildForm.Height, ldhc, lObjChildForm.Left + 2, lObjChildForm.Top + 2, &HCC0020)
                ' Both device contexts are released before their Graphics objects are disposed, in
                ' the reverse order of acquisition.
                lGr.ReleaseHdc(ldhc)
                lGra.ReleaseHdc(lhdc)
                lBm.Save("\\203.0.113.10\Projekty\Pomoc\images\" & lObjChildForm.Name & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                lGra.Dispose()
                lGr.Dispose()
                lBm.Dispose()
                MessageBox.Show("Zapisany")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds an e-mail template from the current user's SMTP settings and the recipients found
    ''' under lObjZasob, then shows it for editing. It refuses to start while a template form is
    ''' open or a send is running. The returned CRet holds the last AddRecipient result, or the SMTP
    ''' check result if no recipient was added.
    ''' </summary>
    Public Function NewEmailTemplate(ByVal lObjZasob As Object, Optional ByVal lStrSubject As String = "", Optional ByVal lStrBody As String = "") As CRet
        Dim lObjLokal As CLokal
        Dim lObjRet As New CRet
        Dim lObjEmailTemplate As CEmailTemplate = Nothing
        Dim lObjSmtpCfg As CSmtpConfig = Nothing
        Dim lObjRecipient As CEmailRecipient = Nothing
        Dim lColRecipients As Collection = Nothing

        If IsNothing(Me.fEmailTemplate) And (IsNothing(Me.ObjSmtpTools) OrElse Not Me.ObjSmtpTools.InProgressAsync) Then
            'Sprawdz poprawnosc konfiguracji Smtp

            lObjSmtpCfg = ObjApp.CurrentUser.SmtpConfig
            lObjRet = lObjSmtpCfg.SmtpCfgIsOk()

            If lObjRet.BResult Then
                'Utworz nowy szablon wiadomosci i uzupelnij recipients
                lObjEmailTemplate = New CEmailTemplate
                lObjEmailTemplate.SmtpConfig = lObjSmtpCfg
                lObjEmailTemplate.From = ObjApp.CurrentUser.SmtpUserEmail
                lObjEmailTemplate.Subject = lStrSubject
                ' The user's signature is appended after two line breaks, so an empty lStrBody
                ' still yields a body starting with two blank lines.
                lObjEmailTemplate.Body = lStrBody & vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                ' Check for the object type.
                Select Case TypeName(lObjZasob)
                    Case "CLokal"
                        lColRecipients = DirectCast(lObjZasob, CLokal).GetEmailRecipients(ObjApp.DataSystemowa)
                        For Each lObjRecipient In lColRecipients
                            lObjRet = lObjEmailTemplate.AddRecipient(lObjRecipient)
                        Next
                    Case "CBudynek"
                        ' A building gathers the recipients of each of its units, and a property
                        ' walks each building and then each unit. Recipients are those of the
                        ' system date (ObjApp.DataSystemowa).
                        For Each lObjLokal In DirectCast(lObjZasob, CBudynek).Lokale
                            lColRecipients = lObjLokal.GetEmailRecipients(ObjApp.DataSystemowa)
                            For Each lObjRecipient In lColRecipients
                                lObjRet = lObjEmailTemplate.AddRecipient(lObjRecipient)
                            Next
                        Next
                    Case "CNieruchomosc"
                        Dim lObjBudynek As CBudynek
                        For Each lObjBudynek In DirectCast(lObjZasob, CNieruchomosc).Budynki
                            For Each lObjLokal In lObjBudynek.Lokale
                                lColRecipients = lObjLokal.GetEmailRecipients(ObjApp.DataSystemowa)
                                For Each lObjRecipient In lColRecipients
                                    lObjRet = lObjEmailTemplate.AddRecipient(lObjRecipient)
                                Next
                            Next
                        Next
                    Case "CSlownik"
                        Dim lDpozycjeSlownika As DataRow
                        Dim lObjEmailRecipient As CEmailRecipient
                        For Each lDpozycjeSlownika In DirectCast(lObjZasob, CSlownik).GetPozycjeSlownika.Rows
                            ' A dictionary entry becomes a recipient only when its Email is not
                            ' blank after trimming and EmailSendOplaty is Yes.
                            If Trim(lDpozycjeSlownika("Email")) <> "" And lDpozycjeSlownika("EmailSendOplaty") = CApp.YesNo.Yes Then
                                lObjEmailRecipient = New CEmailRecipient
                                lObjEmailRecipient.AdresEmail = lDpozycjeSlownika("Email")
                                lObjEmailRecipient.Nazwa = lDpozycjeSlownika("Nazwa")
                                lObjRet = lObjEmailTemplate.AddRecipient(lObjEmailRecipient)
                            End If
                        Next
                    Case "CGlosowanie"
                        Dim lObjGlos As CGlos
                        For Each lObjGlos In DirectCast(lObjZasob, CGlosowanie).Glosy
                            ' In a vote, only entries whose Glos is Brak qualify, and their
                            ' dictionary entry must allow e-mail and have a non-blank address.
                            If lObjGlos.Glos = CGlos.eGlos.Brak And lObjGlos.PozycjaSlownika.EmailSendOplaty = CApp.YesNo.Yes And Trim(lObjGlos.PozycjaSlownika.Email) <> "" Then
                                Dim lObjRecipient2 As New CEmailRecipient
                                lColRecipients = lObjGlos.PozycjaSlownika.GetEmailRecipients()
                                For Each lObjRecipient In lColRecipients
                                    lObjRet = lObjEmailTemplate.AddRecipient(lObjRecipient)
                                Next
                            End If
                        Next
                End Select
                'Wyswietl szablon wiadomosci

                fEmailTemplate = New frmEmailTemplate
                fEmailTemplate.Item = lObjEmailTemplate
                fEmailTemplate.Show()
                fEmailTemplate.PVSetFocus("")

            End If
        Else
            lObjRet = New CRet(False, "Nie można uruchomić wysyłki E-mail do czasu zakończenia poprzedniej!")

        End If

        Return lObjRet
    End Function

    ''' <summary>
    ''' Starts a background send for a template, after three checks: no send already running, a
    ''' valid SMTP configuration, and at least one recipient. It returns as soon as the send is
    ''' launched. Completion arrives later through ObjSmtpTools_AsyncCompleted.
    ''' </summary>
    Public Function EmailTemplateSendAsync(ByVal lObjEmailTemplate As CEmailTemplate) As CRet
        Dim lObjRet As New CRet
        If IsNothing(Me.ObjSmtpTools) OrElse Not Me.ObjSmtpTools.InProgressAsync Then
            lObjRet = lObjEmailTemplate.SmtpConfig.SmtpCfgIsOk()
            If lObjRet.BResult Then
                If lObjEmailTemplate.Recipients.Count > 0 Then
                    StBarEmailTemplate.Text = "Wysyłanie ..."
                    ' The status panel is added only here and removed in AsyncCompleted, and shows
                    ' progress in between.
                    StBar.Panels.Add(StBarEmailTemplate)
                    ' Assigning a new instance to the WithEvents field attaches the AsyncProgress
                    ' and AsyncCompleted handlers below. The field being non-Nothing is also what
                    ' blocks a second send.
                    ObjSmtpTools = New CSmtpTools()
                    ObjSmtpTools.SendAsync(lObjEmailTemplate)
                Else
                    lObjRet = New CRet(False, "Nie wybrano adresatów!")
                End If
            End If
        Else
            lObjRet = New CRet(False, "Nie można uruchomić nowego zadania masowej wysyłki E-mail do czasu zakończenia poprzedniej!")
        End If
        Return lObjRet
    End Function

    ''' <summary>
    ''' Errors while removing the status panel are swallowed, so the failure message and the reset
    ''' of ObjSmtpTools always run. Clearing the field lets the next send start.
    ''' </summary>
    Private Sub ObjSmtpTools_AsyncCompleted(ByVal lObjRet As CRet) Handles ObjSmtpTools.AsyncCompleted
        'Wysylka zostala zakończona
        Try
            StBarEmailTemplate.Text = "Brak działalności w tle"
            StBar.Panels.Remove(StBarEmailTemplate)
        Catch ex As Exception

        End Try
        If Not lObjRet.BResult Then
            lObjRet.MessageBox("Wysyłanie wiadomości E-mail", MsgBoxStyle.Information)
        End If
        Me.ObjSmtpTools = Nothing
    End Sub

    Private Sub ObjSmtpTools_AsyncProgress(ByVal lObjAsyncState As CSmtpTools.CAsyncState) Handles ObjSmtpTools.AsyncProgress
        ' For example, the third of ten messages shows "Wysyłanie wiadomości 3 z 10".
        StBarEmailTemplate.Text = "Wysyłanie wiadomości " & lObjAsyncState.CurrentEmailNumber & " z " & lObjAsyncState.EmailCount
    End Sub

    Private Sub fEmailTemplate_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fEmailTemplate.PVFormEvent
        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If Not IsNothing(Me.fEmailTemplate) Then
                    ' The template form is closed and DoEvents lets the screen repaint before the
                    ' confirmation box appears. Sending proceeds only when there is at least one
                    ' recipient and the user answers Yes.
                    fEmailTemplate.Close()
                    fEmailTemplate = Nothing
                    Application.DoEvents()
                    If DirectCast(e.Item, CEmailTemplate).Recipients.Count > 0 Then
                        If MsgBox("Wysłać wiadomość e-mail do " & DirectCast(e.Item, CEmailTemplate).Recipients.Count & " adresatów?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Wysyłanie") = MsgBoxResult.Yes Then
                            Dim lObjRet As CRet
                            lObjRet = Me.EmailTemplateSendAsync(DirectCast(e.Item, CEmailTemplate))
                            If Not lObjRet.BResult Then
                                lObjRet.MessageBox("Wysyłanie wiadomości E-mail", MsgBoxStyle.Information)
                            End If
                        End If
                    End If
                End If

                Exit Sub

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fEmailTemplate = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' On OK the old and new passwords are sent to the web service as action "SPLO" with the
    ''' licence code. The form stays open after OK; any other event releases it.
    ''' </summary>
    Private Sub fOldNewPwd_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOldNewPwd.PVFormEvent
        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjRet As New CRet
                Dim lStrResult As String = ""

                Dim lObjOldNewPwd As COldNewPwd
                Dim lObjPvInetKsiegiService As pvinetksiegi

                Try
                    lObjOldNewPwd = e.Item
                    lObjPvInetKsiegiService = New pvinetksiegi(ObjApp.LicenseOwner.INetServiceName)
                    lStrResult = lObjPvInetKsiegiService.RunAction(ObjApp.LicenseOwner.INetKod, lObjOldNewPwd.OldPwd, "SPLO", lObjOldNewPwd.NewPwd)
                    ' Success is signalled by a reply starting with "200". Any other reply text,
                    ' or an exception's message, becomes the failure message shown to the user.
                    If Strings.Left(lStrResult, 3) <> "200" Then
                        lObjRet = New CRet(False, lStrResult)
                    End If
                Catch ex As Exception
                    lObjRet = New CRet(False, ex.Message)
                Finally
                    lObjPvInetKsiegiService = Nothing
                End Try

                If lObjRet.BResult Then
                    MsgBox("Hasło do aktualizacji ELVONIX zostało zmienione.")
                Else
                    lObjRet.MessageBox("Zmiana hasła do aktualizacji ELVONIX", MsgBoxStyle.Information)
                End If
                Exit Sub

            Case Else
                fOldNewPwd = Nothing

        End Select
    End Sub

    Private Sub BtTest_Click(sender As Object, e As EventArgs) Handles BtTest.Click

    End Sub

    ''' <summary>
    ''' Async Sub: it runs on the caller's thread until the Await, and callers cannot wait for it or
    ''' catch its exceptions. After the update check for the licence owner completes, it branches on
    ''' the returned status.
    ''' </summary>
    Private Async Sub ChkUpdate()
        Dim lObjPvInetKsiegiService As CHttpClient = New CHttpClient
        Dim lObjCheckUpdateRet As CHttpClient.CHttpClientRet = Await lObjPvInetKsiegiService.PVChkUpdate(ObjApp.MainConfig.LicenseOwner)

        Dim lBTest As Boolean = True

        Select Case lObjCheckUpdateRet.Status
            Case CHttpClient.CHttpClientRet.EStatus.Ok
            Case CHttpClient.CHttpClientRet.EStatus.Blad

        End Select

    End Sub

#End Region

End Class
