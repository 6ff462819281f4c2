' Handles results from the main form's child dialogs and runs the database backups. Most handlers
' serve filter dialogs: on OK the confirmed filter (e.Item cast to CBaseFiltr) is given to the
' matching list form held on ObjApp, and that form is shown and then filled. Other handlers react
' to setup dialogs (ledgers, license owner, internet settings, logon data, config-database
' creation) by replacing or saving parts of ObjApp.MainConfig and rebuilding the menu. Some of
' them chain into the next setup step through MnuCtx_Click. Each dialog field is set back to
' Nothing when its dialog ends, so the next request builds a fresh instance. The three backup
' routines all go through CDatabaseTools.BackupDatabase and report the outcome in message boxes or
' an info list.
Imports PVDialogExt
Imports PVForms
Imports PVDialogs
Imports PVLocalUtils

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Clears the dialog field only on CLOSE, so after OK the field still refers to the open dialog
    ''' until it closes. On OK the confirmed filter goes to the ledger list form.
    ''' </summary>
    Private Sub fFiltrDziennik_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrDziennik.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrDziennik = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' FillDataGrid runs synchronously on the UI thread, so the wait cursor covers the
                ' whole show-and-fill step and is reset at the end.
                Cursor.Current = Cursors.WaitCursor
                ' Filtr is assigned before Show and FillDataGrid so the fill runs with the filter
                ' the user just confirmed, not with the list's previous one.
                ObjApp.fDziennik.Filtr = CType(e.Item, CBaseFiltr)
                ObjApp.fDziennik.Show()
                ObjApp.fDziennik.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrDokumentyVat_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrDokumentyVat.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrDokumentyVat = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ObjApp.fDokumentyVat.Filtr = CType(e.Item, CBaseFiltr)
                ObjApp.fDokumentyVat.Show()
                ObjApp.fDokumentyVat.FillDataGrid()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrDokumentyCzynszowe_PVFormEvent(sender As System.Windows.Forms.Form, e As PVDialogs.CFormEvent) Handles fFiltrDokumentyCzynszowe.PVFormEvent
        ' Drops the dialog field on every event, OK included, before acting on it. The handler
        ' still has e, so the filter remains usable for the rest of the call.
        fFiltrDokumentyCzynszowe = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                ' The list form is shown, filled with the new filter and then given input focus.
                ' If it was already open, this also brings it back to the user.
                With ObjApp.fDokumentyCzynszowe
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrDokumentyMagazynowe_PVFormEvent(sender As System.Windows.Forms.Form, e As PVDialogs.CFormEvent) Handles fFiltrDokumentyMagazynowe.PVFormEvent
        fFiltrDokumentyMagazynowe = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fDokumentyMagazynowe
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub fFiltrDokumentySprzedazy_PVFormEvent(sender As System.Windows.Forms.Form, e As PVDialogs.CFormEvent) Handles fFiltrDokumentySprzedazy.PVFormEvent
        fFiltrDokumentySprzedazy = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fDokumentySprzedazy
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as the handler above, applied to the list form reached through
    ''' ObjApp.fSrodkiTrwale.
    ''' </summary>
    Private Sub fFiltrSrodkiTrwale_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrSrodkiTrwale.PVFormEvent
        fFiltrSrodkiTrwale = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fSrodkiTrwale
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select

    End Sub

    Private Sub fFiltrDokumentyST_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrDokumentyST.PVFormEvent
        fFiltrDokumentyST = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fDokumentyST
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Clicking either of two status bar panels has an effect: the date panel opens the date-change
    ''' dialog, and the e-mail panel offers to stop sending. Clicks on other panels are ignored.
    ''' </summary>
    Private Sub StBar_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles StBar.PanelClick
        If e.StatusBarPanel.Equals(StBarData) Then
            ' Allows only one date dialog at a time. While fChangeDate is set, a click does
            ' nothing; fChangeDate_PVFormEvent clears the field on CLOSE.
            If IsNothing(fChangeDate) Then
                ' The selectable range spans from the first to the last period. If either is
                ' missing, no dialog is opened.
                Dim lObjOkresMin As COkres = ObjApp.Okresy.FirstItem
                Dim lObjOkresMax As COkres = ObjApp.Okresy.LastItem
                If Not IsNothing(lObjOkresMin) And Not IsNothing(lObjOkresMax) Then
                    fChangeDate = New frmChangeDate
                    ' The dialog item carries the user's current system date together with the
                    ' lower bound (MinDate of the first period) and the upper bound (MaxDate of
                    ' the last period).
                    fChangeDate.Item = New CDateTime(ObjApp.CurrentUser.Config.DataSystemowa, lObjOkresMin.MinDate, lObjOkresMax.MaxDate)
                    fChangeDate.Show()
                    ' The dialog is shown first and then asked to focus its control registered as
                    ' "DEFAULT".
                    fChangeDate.PVSetFocus("DEFAULT")
                End If
            End If
        End If
        If e.StatusBarPanel.Equals(StBarEmailTemplate) Then
            ' Only a send that is still running asynchronously prompts the question. Otherwise the
            ' click has no effect.
            If Not IsNothing(ObjSmtpTools) AndAlso ObjSmtpTools.InProgressAsync Then
                If MsgBox("Przerwać wysyłkę wiadomości e-mail?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wysyłanie wiadomości e-mail") = MsgBoxResult.Yes Then
                    ' The state is checked again after the modal question, because sending may
                    ' have ended while the box was open. StopAsync is called only on a running
                    ' send.
                    If Not IsNothing(ObjSmtpTools) AndAlso ObjSmtpTools.InProgressAsync Then ObjSmtpTools.StopAsync()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the dialog field on every event; on OK it hands the filter to the list form, then
    ''' shows, fills and focuses that form.
    ''' </summary>
    Private Sub fFiltrDokumentyPozaksiegowe_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrDokumentyPozaksiegowe.PVFormEvent
        fFiltrDokumentyPozaksiegowe = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fDokumentyPozaksiegowe
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Clears the field only on CLOSE, as in the first handler, and then focuses the list form
    ''' after filling it.
    ''' </summary>
    Private Sub fFiltrKartotekaKontaPoza_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrKartotekaKontaPoza.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrKartotekaKontaPoza = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fKartotekaKontaPoza
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Drops the dialog field on every event, then applies the filter to the list form reached
    ''' through ObjApp.fRozrachunkiKs.
    ''' </summary>
    Private Sub fFiltrRozrachunkiKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrRozrachunkiKs.PVFormEvent
        fFiltrRozrachunkiKs = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fRozrachunkiKs
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Clears the field only on CLOSE; on OK it applies the filter, then fills and focuses the list
    ''' form.
    ''' </summary>
    Private Sub fFiltrObrotyCechZapisow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrObrotyCechZapisow.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrObrotyCechZapisow = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fObrotyCechZapisow
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Drops the dialog field on every event, then applies the filter to the list form reached
    ''' through ObjApp.fRozrachunkiKsPozSlAll.
    ''' </summary>
    Private Sub fFiltrRozrachunkiKsPozSlAll_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrRozrachunkiKsPozSlAll.PVFormEvent
        fFiltrRozrachunkiKsPozSlAll = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fRozrachunkiKsPozSlAll
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                    .Focus()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Applies a confirmed system date. The user config is saved only when a period exists for the
    ''' chosen year and month.
    ''' </summary>
    Private Sub fChangeDate_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fChangeDate.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fChangeDate = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjChangeDate As CDateTime = CType(e.Item, CDateTime)
                Dim lObjOkres As New COkres
                ' Looks up the period by the chosen date's RokMiesiac. A positive Id after
                ' FillByField means a matching record was found.
                lObjOkres.FillByField("RokMiesiac", lObjChangeDate.RokMiesiac)
                If lObjOkres.Id > 0 Then
                    ' The date and the period are stored together, so the two settings are saved
                    ' as one consistent pair by the single Save call below.
                    ObjApp.CurrentUser.Config.DataSystemowa = lObjChangeDate.Value
                    ObjApp.CurrentUser.Config.Okres = New COkres(lObjOkres.Id)
                    ObjApp.CurrentUser.Config.Save()
                End If

                ' The status bar date is written in yyyy-MM-dd format from the dialog's value.
                StBarData.Text = Format(lObjChangeDate.Value, "yyyy-MM-dd")
        End Select
    End Sub

    ''' <summary>
    ''' On OK the whole MainConfig is replaced by the dialog's item. Its LicenseOwner is then saved,
    ''' and the menu is rebuilt to match the new ledger set.
    ''' </summary>
    Private Sub fEwidencje_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fEwidencje.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ObjApp.MainConfig = e.Item
                ObjApp.MainConfig.LicenseOwner.Save()
                PrepareMenu()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fEwidencje = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Saves the license owner data and rebuilds the menu.
    ''' </summary>
    Private Sub fLicenseOwner_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fLicenseOwner.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ObjApp.MainConfig = e.Item
                ObjApp.MainConfig.LicenseOwner.Save()
                PrepareMenu()
                ' If the owner is still not registered after saving, the registration step opens
                ' at once by calling the same context-menu handler a user click would reach.
                If Not ObjApp.MainConfig.LicenseOwner.IsRegistered().BResult Then
                    MnuCtx_Click(CtxMnuUstawieniaRegister, New System.EventArgs)
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fLicenseOwner = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Saves the internet settings carried in the replaced MainConfig.
    ''' </summary>
    Private Sub fInetCfg_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fInetCfg.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ObjApp.MainConfig = e.Item
                ObjApp.MainConfig.LicenseOwner.Save()

                PrepareMenu()
                ' With no ledgers configured yet, the next setup step (ledger setup) is opened
                ' straight away through the context-menu handler.
                If ObjApp.MainConfig.LicenseOwner.Ewidencje.Count = 0 Then
                    MnuCtx_Click(CtxMnuUstawieniaEwidencje, New System.EventArgs)
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fInetCfg = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Only OK stores and saves the logon data. The field is cleared after any event, so a
    ''' cancelled dialog is also released.
    ''' </summary>
    Private Sub fLogOnInfo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fLogOnInfo.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ObjApp.MainConfig.LogOnInfo = e.Item
                ObjApp.MainConfig.LogOnInfo.Save()
        End Select
        fLogOnInfo = Nothing
    End Sub

    ''' <summary>
    ''' Creates the configuration database with the credentials entered in the dialog.
    ''' </summary>
    Private Sub fUserNamePasswordForConfig_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fUserNamePasswordForConfig.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The outcome comes back as a CRet. BResult decides between the success path and
                ' the CRet's own error box.
                Dim lObjRet As CRet = ObjApp.MainConfig.CreateDatabase(CType(e.Item, CLogOnInfo))
                If lObjRet.BResult Then
                    MsgBox("Utworzono bazę danych konfiguracji.", MsgBoxStyle.OkOnly, "Tworzenie bazy danych konfiguracji")
                    ' After a successful creation the login step starts right away, using the same
                    ' handler as the login menu item.
                    MnuCtx_Click(CtxMnuProgramLogin, New System.EventArgs)
                Else
                    ' On failure the CRet shows its own messages under the given caption, with the
                    ' Information style.
                    lObjRet.MessageBox("Tworzenie bazy danych konfiguracji", MsgBoxStyle.Information)
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fUserNamePasswordForConfig = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Drops the dialog field on every event; on OK it applies the filter, then shows and fills the
    ''' list form without moving focus to it.
    ''' </summary>
    Private Sub fFiltrRozrachunkiPoza_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrRozrachunkiPoza.PVFormEvent
        fFiltrRozrachunkiPoza = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fRozrachunkiPoza
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the handler above, applied to the list form reached through
    ''' ObjApp.fRozliczenia.
    ''' </summary>
    Private Sub fFiltrRozliczenia_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrRozliczenia.PVFormEvent
        fFiltrRozliczenia = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fRozliczenia
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the list form reached through ObjApp.fOdczyty.
    ''' </summary>
    Private Sub fFiltrOdczyty_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrOdczyty.PVFormEvent
        fFiltrOdczyty = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fOdczyty
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the list form reached through ObjApp.fRaportyKasowe.
    ''' </summary>
    Private Sub fFiltrRaportyKasowe_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrRaportyKasowe.PVFormEvent
        fFiltrRaportyKasowe = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fRaportyKasowe
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the list form reached through ObjApp.fPaczkiPolecenPrzelewu.
    ''' </summary>
    Private Sub fFiltrPaczkiPolecenPrzelewu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As PVDialogs.CFormEvent) Handles fFiltrPaczkiPolecenPrzelewu.PVFormEvent
        fFiltrPaczkiPolecenPrzelewu = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Cursor.Current = Cursors.WaitCursor
                With ObjApp.fPaczkiPolecenPrzelewu
                    .Filtr = CType(e.Item, CBaseFiltr)
                    .Show()
                    .FillDataGrid()
                End With
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Backs up the database the application is connected to (ObjApp.Db.LogOnInfo) into the file
    ''' given by the caller. The success message names the year of the active period and the
    ''' ledger's name.
    ''' </summary>
    Private Sub tbBackup(ByVal lStrFileName As String)
        Dim lObjDatabaseTools As New CDatabaseTools
        Cursor.Current = Cursors.WaitCursor
        ' The backup call blocks, so the wait cursor stays on until it returns.
        Dim lObjRet As CRet = lObjDatabaseTools.BackupDatabase(ObjApp.Db.LogOnInfo, lStrFileName)
        Cursor.Current = Cursors.Default
        If lObjRet.BResult Then
            MsgBox("Kopia zapasowa roku (" & ObjApp.Ewidencja.AktOkres.Rok & ") w ewidencji (" & ObjApp.Ewidencja.Nazwa & ") wykonana do pliku: " & lStrFileName, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Kopia zapasowa")
        Else
            ' On failure the first item of the returned CRet is added to the message text.
            MsgBox("Wykonanie kopii zapasowej nie było możliwe. " & lObjRet.Item(0), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Kopia zapasowa")
        End If
    End Sub

    ''' <summary>
    ''' Backs up the configuration database. The server, computer and credentials come from
    ''' MainConfig.LogOnInfo, but DatabaseName is replaced by CfgDatabaseName.
    ''' </summary>
    Private Sub tbCfgBackup(ByVal lStrFileName As String)
        Dim lObjDatabaseTools As New CDatabaseTools
        ' A separate CLogOnInfo is built so that changing DatabaseName does not touch the shared
        ' MainConfig.LogOnInfo.
        Dim lObjLogOnInfo As New CLogOnInfo
        Cursor.Current = Cursors.WaitCursor
        lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
        lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
        lObjLogOnInfo.DatabaseName = ObjApp.MainConfig.CfgDatabaseName
        lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
        lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password
        Dim lObjRet As CRet = lObjDatabaseTools.BackupDatabase(lObjLogOnInfo, lStrFileName)
        Cursor.Current = Cursors.Default
        If lObjRet.BResult Then
            MsgBox("Kopia zapasowa wykonana do pliku: " & lStrFileName, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Kopia zapasowa")
        Else
            MsgBox("Wykonanie kopii zapasowej nie było możliwe. " & lObjRet.Item(0), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Kopia zapasowa")
        End If
    End Sub

    ''' <summary>
    ''' Backs up, in this order, the configuration database, each ledger's database for year
    ''' lIntRok, and, if enabled, the linked-documents database. One line per attempt is collected
    ''' and shown in an info list. The returned CRet is that of the last step performed.
    ''' </summary>
    Private Function tbBackupFull(ByVal lStrPath As String, ByVal lIntRok As Integer) As CRet
        Dim lObjRet As New CRet
        Dim lStrFileName As String = ""
        Dim lObjEwidencja As CEwidencja
        Dim lStrDatabaseName As String = ""
        Dim lStrBackupFileFullName As String = ""
        Dim lObjDatabaseTools As New CDatabaseTools
        Dim lObjLogOnInfo As New CLogOnInfo
        Dim lObjItems As New CRet
        Dim lObjfrmInfoList As frmInfoList

        Dim lObjfrmProgress As New frmProgress
        ' Cancelling is disabled, so the progress form is only a status display. Its text is
        ' replaced before each ledger and the linked-documents backup.
        lObjfrmProgress.AllowCancel = False
        lObjfrmProgress.ItemProgress = New CProgress(0, "Proszę czekać ...", "Wykonywanie kopii")
        lObjfrmProgress.Show()

        ' One timestamp is taken for the whole run, so every file written in this call carries the
        ' same suffix.
        lStrFileName = Format(Now, "yyyyMMddHHmmss")

        ' lStrPath is joined directly to the name with no separator added, so the caller must pass
        ' a path that already ends with one. For a config database named X the file is lStrPath,
        ' then X, an underscore, the timestamp and ".bak".
        lStrBackupFileFullName = lStrPath & ObjApp.MainConfig.CfgDatabaseName & "_" & lStrFileName & ".bak"
        Cursor.Current = Cursors.WaitCursor
        lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
        lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
        lObjLogOnInfo.DatabaseName = ObjApp.MainConfig.CfgDatabaseName
        lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
        lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password
        lObjRet = lObjDatabaseTools.BackupDatabase(lObjLogOnInfo, lStrBackupFileFullName)
        Cursor.Current = Cursors.Default

        ' The config backup result is recorded as an Info line or a warning (Uwaga) line.
        If lObjRet.BResult Then
            lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia bazy danych konfiguracji wykonana do pliku: " & lStrBackupFileFullName))
        Else
            lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy: " & ObjApp.MainConfig.CfgDatabaseName & ". " & lObjRet.Item(0)))
        End If

        ' Ledger backups run only if the configuration backup succeeded. Otherwise one warning
        ' line records that they were skipped.
        If lObjRet.BResult Then
            Cursor.Current = Cursors.WaitCursor
            For Each lObjEwidencja In ObjApp.MainConfig.LicenseOwner.Ewidencje
                ' A ledger with no period for year lIntRok (ItemByRok returns Nothing) is skipped
                ' and adds no line to the list.
                If Not IsNothing(lObjEwidencja.Okresy.ItemByRok(lIntRok)) Then
                    ' DatabaseNameSql(lIntRok) gives the per-year database name. It is used both
                    ' for the file name and for the connection, so they always match.
                    lStrBackupFileFullName = lStrPath & lObjEwidencja.DatabaseNameSql(lIntRok) & "_" & lStrFileName & ".bak"
                    ' The same CLogOnInfo is reused with only DatabaseName changed, so every
                    ' ledger is backed up with the configuration server's credentials.
                    lObjLogOnInfo.DatabaseName = lObjEwidencja.DatabaseNameSql(lIntRok)
                    lObjfrmProgress.ItemProgress = New CProgress(0, "Tworzenie kopii ewidencji: " & lObjEwidencja.Nazwa & ". Proszę czekać ...", "Wykonywanie kopii")
                    lObjRet = lObjDatabaseTools.BackupDatabase(lObjLogOnInfo, lStrBackupFileFullName)
                    ' A failed ledger backup adds a warning line but does not stop the loop, so
                    ' the remaining ledgers are still attempted.
                    If lObjRet.BResult Then
                        lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia danych roku " & lIntRok & " ewidencji: " & lObjEwidencja.Nazwa & " wykonana do pliku: " & lStrBackupFileFullName))
                    Else
                        lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy: " & lObjEwidencja.DatabaseNameSql(lIntRok) & ". " & lObjRet.Item(0)))
                    End If
                End If
            Next

            Cursor.Current = Cursors.Default
        Else
            lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie wykonano kopii baz danych ewidencji! " & lObjRet.Item(0)))
        End If

        ' The linked-documents database is handled independently of the earlier results, but only
        ' when DokZewn is Yes and the connection check succeeds. A failed check adds no line.
        If ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes Then
            lObjRet = ObjApp.LicenseOwner.DokZewnChkCnn
            If lObjRet.BResult Then
                Cursor.Current = Cursors.WaitCursor
                lStrBackupFileFullName = lStrPath & ObjApp.LicenseOwner.DokZewnDatabaseName & "_" & lStrFileName & ".bak"
                lObjfrmProgress.ItemProgress = New CProgress(0, "Tworzenie kopii bazy danych dokumentów połączonych. Proszę czekać ...", "Wykonywanie kopii")
                ' This backup uses the linked-documents database's own logon data, not the
                ' configuration server's.
                lObjRet = lObjDatabaseTools.BackupDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo, lStrBackupFileFullName)
                If lObjRet.BResult Then
                    lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, "Kopia bazy danych dokumentów połączonych wykonana do pliku: " & lStrBackupFileFullName))
                Else
                    lObjItems.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Błąd kopii bazy danych dokumentów połączonych: " & ObjApp.LicenseOwner.DokZewnDatabaseName & ". " & lObjRet.Item(0)))
                End If
                Cursor.Current = Cursors.Default
            End If
        End If

        ' The progress form is closed before the info list appears, so the two are not shown
        ' together.
        If Not IsNothing(lObjfrmProgress) Then
            lObjfrmProgress.Close()
            lObjfrmProgress = Nothing
        End If

        ' Every collected line, Info or Uwaga, is shown in one list, which gives the full
        ' per-database outcome.
        lObjfrmInfoList = New frmInfoList
        lObjfrmInfoList.Item = lObjItems.InfoItems
        lObjfrmInfoList.Show()
        lObjfrmInfoList.PVSetFocus("DEFAULT")

        ' The caller sees only the last step's CRet, which may come from the connection check. The
        ' per-database results are available only in the info list.
        tbBackupFull = lObjRet
    End Function

End Class
