''' <summary>
''' Edits a CINetExportParams item that describes an internet export run, with one tab per action
''' (update, delete, administer) told apart by the tab page's Tag. PVFillForm loads the year combo,
''' the ewidencja list and the options from the item. Changes to the options, the tab or the year
''' call PVKlawisze, which enables dependent controls and calls PVValidateForm to set the action and
''' save buttons. Choosing a year stores it in the item and rebuilds the ewidencja list and the
''' period combos. An action button copies the active tab into the item through PVFillObject, asks
''' for a password, passes the checked ewidencje, the item and the password to the shared send
''' dialog, then closes the form.
''' </summary>
Public NotInheritable Class frmINetExport
    Inherits frmBaseItem

    ''' <summary>
    ''' Maps each stored YesNo flag to a control, and only Yes gives a checked state. FillCboRok
    ''' runs first because selecting a year can raise CboRok_SelectedIndexChanged.
    ''' FillListVEwidencje filters by the item's Rok.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        '--
        Dim lObjParams As CINetExportParams = Item
        '--
        FillCboRok(CboRok, lObjParams.Rok)
        FillListVEwidencje()
        '--
        ChkAktWlasciciele.Checked = lObjParams.AktWlasciciele = CApp.YesNo.Yes
        ChkAktNazwaJakoKod.Checked = lObjParams.AktNazwaJakoKod = CApp.YesNo.Yes
        ChkAktLokale.Checked = lObjParams.AktLokale = CApp.YesNo.Yes
        ChkAktInformacjeFinansowe.Checked = lObjParams.AktInformacjeFinansowe = CApp.YesNo.Yes
        ChkAktZapisy.Checked = lObjParams.AktZapisyKsiegowe = CApp.YesNo.Yes
        ChkAktDokumentyCzynszowe.Checked = lObjParams.AktDokumentyCzynszowe = CApp.YesNo.Yes
        ChkAktPisma.Checked = lObjParams.AktPisma = CApp.YesNo.Yes

        RbDelInformacjeFinansowe.Checked = lObjParams.DelInformacjeFinansowe = CApp.YesNo.Yes
        ChkDelZapisyKsiegowe.Checked = lObjParams.DelZapisyKsiegowe = CApp.YesNo.Yes
        ChkDelDokumentyCzynszowe.Checked = lObjParams.DelDokumentyCzynszowe = CApp.YesNo.Yes
        RbDeleteAll.Checked = lObjParams.DelAll = CApp.YesNo.Yes

        RbZarzWstrzymaj.Checked = lObjParams.ZarzWstrzymaj = CApp.YesNo.Yes
        RbZarzWznow.Checked = lObjParams.ZarzWznow = CApp.YesNo.Yes

        '---
        Call FillAllCbo()
        '--
    End Sub
    ''' <summary>
    ''' Fills the three period combos through the item's FillCboRokMiesiac. The update period and
    ''' the delete start both preselect RokMiesiacOd, and the delete end preselects RokMiesiacDo.
    ''' Runs again whenever the year changes.
    ''' </summary>
    Private Sub FillAllCbo()

        '---
        Dim lObjParams As CINetExportParams = Item
        '--
        Call lObjParams.FillCboRokMiesiac(CboAktOkres, lObjParams.RokMiesiacOd)
        Call lObjParams.FillCboRokMiesiac(CboDelOkresOd, lObjParams.RokMiesiacOd)
        Call lObjParams.FillCboRokMiesiac(CboDelOkresDo, lObjParams.RokMiesiacDo)
        '--
    End Sub

    ''' <summary>
    ''' Writes back only the fields that belong to the currently selected tab, chosen by its Tag.
    ''' Fields of the other tabs keep whatever the item held before. Rok is always read first, from
    ''' the Id of the selected year item.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        '--
        Dim lObjParams As CINetExportParams = Item
        lObjParams.Rok = CType(CboRok.SelectedItem, CListItem).Id
        '--
        Select Case CStr(Tab.SelectedTab.Tag)
            Case "UPDATE"
                '--
                lObjParams.Akcja = CINetExportParams.eAkcja.Aktualizuj
                '--
                lObjParams.AktWlasciciele = IIf(ChkAktWlasciciele.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktNazwaJakoKod = IIf(ChkAktNazwaJakoKod.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktLokale = IIf(ChkAktLokale.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktInformacjeFinansowe = IIf(ChkAktInformacjeFinansowe.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktZapisyKsiegowe = IIf(ChkAktZapisy.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktDokumentyCzynszowe = IIf(ChkAktDokumentyCzynszowe.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.AktPisma = IIf(ChkAktPisma.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                ' Update works on a single period, so both ends of the range get the same Id from
                ' CboAktOkres.
                lObjParams.RokMiesiacOd = CType(CboAktOkres.SelectedItem, CListItem).Id
                lObjParams.RokMiesiacDo = CType(CboAktOkres.SelectedItem, CListItem).Id
                '--
            Case "DELETE"
                lObjParams.Akcja = CINetExportParams.eAkcja.Usun
                '--
                lObjParams.DelInformacjeFinansowe = IIf(RbDelInformacjeFinansowe.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.DelZapisyKsiegowe = IIf(ChkDelZapisyKsiegowe.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.DelDokumentyCzynszowe = IIf(ChkDelDokumentyCzynszowe.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.RokMiesiacOd = CType(CboDelOkresOd.SelectedItem, CListItem).Id
                lObjParams.RokMiesiacDo = CType(CboDelOkresDo.SelectedItem, CListItem).Id
                '--
                lObjParams.DelAll = IIf(RbDeleteAll.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

            Case "ADM"
                lObjParams.Akcja = CINetExportParams.eAkcja.Zarzadzaj
                lObjParams.ZarzWstrzymaj = IIf(RbZarzWstrzymaj.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                lObjParams.ZarzWznow = IIf(RbZarzWznow.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
                '--
        End Select

    End Sub
    ''' <summary>
    ''' Refreshes control state after a change. Dependent controls are enabled only while their
    ''' parent option is checked; for example, the period and the two financial sub-options need
    ''' ChkAktInformacjeFinansowe. PVValidateForm, called at the end, sets the Enabled state of
    ''' BtAkt, BtDel and BtZarz again from its own checks, so those assignments decide the final
    ''' state. Its result also drives BtOk and BtSave.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        '--
        Dim lObjParams As CINetExportParams = Item
        '--
        If IsNothing(CboRok.SelectedItem) Then
            BtAkt.Enabled = False
            BtDel.Enabled = False
            BtZarz.Enabled = False
        End If
        '--
        If ListVEwidencje.CheckedItems.Count = 0 Then
            BtAkt.Enabled = False
            BtDel.Enabled = False
            BtZarz.Enabled = False
        End If
        '--
        ChkAktNazwaJakoKod.Enabled = ChkAktWlasciciele.Checked
        '--
        CboAktOkres.Enabled = ChkAktInformacjeFinansowe.Checked
        ChkAktDokumentyCzynszowe.Enabled = ChkAktInformacjeFinansowe.Checked
        ChkAktZapisy.Enabled = ChkAktInformacjeFinansowe.Checked
        If ChkAktInformacjeFinansowe.Checked Then
            If Not ChkAktZapisy.Checked And Not ChkAktDokumentyCzynszowe.Checked Then BtAkt.Enabled = False
            If IsNothing(CboAktOkres.SelectedItem) Then BtAkt.Enabled = False
        End If
        '--
        ChkDelDokumentyCzynszowe.Enabled = RbDelInformacjeFinansowe.Checked
        ChkDelZapisyKsiegowe.Enabled = RbDelInformacjeFinansowe.Checked
        CboDelOkresOd.Enabled = RbDelInformacjeFinansowe.Checked
        CboDelOkresDo.Enabled = RbDelInformacjeFinansowe.Checked
        '--
        If RbDelInformacjeFinansowe.Checked Then
            If Not ChkDelDokumentyCzynszowe.Checked And Not ChkDelZapisyKsiegowe.Checked Then BtDel.Enabled = False
            If IsNothing(CboDelOkresOd.SelectedItem) Then BtDel.Enabled = False
            If IsNothing(CboDelOkresDo.SelectedItem) Then BtDel.Enabled = False
        End If
        '--
        Dim lSave As Boolean = PVValidateForm().BResult
        BtOk.Enabled = lSave
        BtSave.Enabled = lSave

    End Sub
    ''' <summary>
    ''' lMsg holds the active tab's Tag, not a message. Update is valid when at least one of the
    ''' four categories is checked and, if financial info is checked, at least one of its
    ''' sub-options and a period are chosen. Delete is valid unless the financial radio is on with
    ''' no sub-option or a missing period end. Each action button is enabled only on its own tab,
    ''' and the administer tab needs only a year. The result fails when the year is missing or the
    ''' active tab's own check fails.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        '---
        Dim lResult As Boolean = True
        Dim lMsg As String = ""
        Dim lResultUpdate As Boolean = True
        Dim lResultDelete As Boolean = True
        '--
        lMsg = Tab.SelectedTab.Tag
        If IsNothing(CboRok.SelectedItem) Then lResult = False

        If Not ChkAktWlasciciele.Checked And Not ChkAktLokale.Checked And Not ChkAktInformacjeFinansowe.Checked And Not ChkAktPisma.Checked Then lResultUpdate = False
        '--
        If ChkAktInformacjeFinansowe.Checked And Not ChkAktZapisy.Checked And Not ChkAktDokumentyCzynszowe.Checked Then lResultUpdate = False
        ' This is a nested single-line If: a period is demanded only when a financial sub-option
        ' is ticked. The case with none ticked is already rejected on the line above.
        If ChkAktInformacjeFinansowe.Checked And (ChkAktZapisy.Checked Or ChkAktDokumentyCzynszowe.Checked) Then If IsNothing(CboAktOkres.SelectedItem) Then lResultUpdate = False
        '--
        BtAkt.Enabled = (lResult And lResultUpdate And lMsg = "UPDATE")
        '--
        If RbDelInformacjeFinansowe.Checked Then
            If Not ChkDelDokumentyCzynszowe.Checked And Not ChkDelZapisyKsiegowe.Checked Then lResultDelete = False
            If ChkDelDokumentyCzynszowe.Checked Or ChkDelZapisyKsiegowe.Checked Then If IsNothing(CboDelOkresOd.SelectedItem) Or IsNothing(CboDelOkresDo.SelectedItem) Then lResultDelete = False
        End If
        If RbDeleteAll.Checked Then
        Else
        End If
        '--
        BtDel.Enabled = (lResult And lResultDelete And lMsg = "DELETE")
        '--
        BtZarz.Enabled = (lResult And lMsg = "ADM")
        '--
        If lMsg = "UPDATE" And Not lResultUpdate Then lResult = False
        If lMsg = "DELETE" And Not lResultDelete Then lResult = False
        '--
        Return New CRet(lResult)

    End Function
    ''' <summary>
    ''' Builds a sorted list of distinct years. With no current ewidencja, years come from every
    ''' license-owner ewidencja flagged INet. For example, one ewidencja with periods 2020 and 2021
    ''' and another with 2021 and 2022 give 2020, 2021 and 2022, because JestId drops the second
    ''' 2021. Otherwise only the current ewidencja's periods are used. Setting SelectedItem can
    ''' raise CboRok_SelectedIndexChanged, which stores the year and refills the list and period
    ''' combos.
    ''' </summary>
    Private Sub FillCboRok(ByVal lObjCbo As ComboBox, ByVal lSelRok As Integer)
        Dim lObjParams As CINetExportParams = Item
        Dim lItem As CListItem
        Dim lEwidencja As CEwidencja
        Dim lOkres As COkresEwidencji
        Dim lObjConfig As CMainConfig = ObjApp.MainConfig
        '--
        lObjCbo.Items.Clear()
        ' Years are shown zero-padded to four digits, so for four-digit years the text sort
        ' matches numeric order.
        lObjCbo.Sorted = True
        '--
        If IsNothing(ObjApp.Ewidencja) Then
            For Each lEwidencja In lObjConfig.LicenseOwner.Ewidencje
                If lEwidencja.INet = CApp.YesNo.Yes Then
                    For Each lOkres In lEwidencja.Okresy
                        If Not JestId(lObjCbo, lOkres.Rok) Then
                            lItem = New CListItem(lOkres.Rok, Format(lOkres.Rok, "0000"))
                            lObjCbo.Items.Add(lItem)
                        End If
                    Next
                End If
            Next
            ' When lSelRok is not among the years, no item gets selected and PVValidateForm keeps
            ' the action buttons disabled.
            For Each lItem In CboRok.Items
                If lItem.Id = lSelRok Then
                    CboRok.SelectedItem = lItem
                End If
            Next
        Else
            For Each lOkres In ObjApp.Ewidencja.Okresy
                If Not JestId(lObjCbo, lOkres.Rok) Then
                    lItem = New CListItem(lOkres.Rok, Format(lOkres.Rok, "0000"))
                    lObjCbo.Items.Add(lItem)
                    If lOkres.Rok = lSelRok Then
                        lObjCbo.SelectedItem = lItem
                    End If
                End If
            Next
        End If
        '--
        Call PVKlawisze()
    End Sub
    ''' <summary>
    ''' Linear scan for an item with the given Id, used to keep one entry per year.
    ''' </summary>
    Private Function JestId(ByVal lObjCbo As ComboBox, ByVal lId As Integer) As Boolean
        '---
        Dim lItem As CListItem
        '--
        For Each lItem In lObjCbo.Items
            If lItem.Id = lId Then Return True
        Next
        '--
        Return False
    End Function
    ''' <summary>
    ''' Each row shows the name, with the street as a subitem, and keeps a CTag of the Id and the
    ''' ewidencja object; BT_Action_Click reads the object back through Item. With no current
    ''' ewidencja, only INet ewidencje that have a period for the item's Rok appear, so Rok must be
    ''' set first. The single current ewidencja is listed without a year check.
    ''' </summary>
    Private Sub FillListVEwidencje()
        '--
        Dim lObjParams As CINetExportParams = Item
        Dim lObjConfig As CMainConfig = ObjApp.MainConfig
        Dim lItem As ListViewItem
        Dim lEwidencja As CEwidencja
        '--
        ListVEwidencje.Items.Clear()
        '--
        If IsNothing(ObjApp.Ewidencja) Then
            For Each lEwidencja In lObjConfig.LicenseOwner.Ewidencje
                If lEwidencja.INet = CApp.YesNo.Yes Then
                    If Not IsNothing(lEwidencja.Okresy.ItemByRok(lObjParams.Rok)) Then
                        lItem = New ListViewItem(lEwidencja.Nazwa)
                        lItem.SubItems.Add(lEwidencja.Ulica)
                        lItem.Tag = New CTag(lEwidencja.Id, lEwidencja)
                        ListVEwidencje.Items.Add(lItem)
                    End If
                End If
            Next
        Else
            If ObjApp.Ewidencja.INet = CApp.YesNo.Yes Then
                lItem = New ListViewItem(ObjApp.Ewidencja.Nazwa)
                lItem.SubItems.Add(ObjApp.Ewidencja.Ulica)
                lItem.Tag = New CTag(ObjApp.Ewidencja.Id, ObjApp.Ewidencja)
                ListVEwidencje.Items.Add(lItem)
            End If
        End If
        '--
        Call PVKlawisze()
        '---

    End Sub
    ''' <summary>
    ''' All three action buttons share one handler; the action itself comes from the selected tab in
    ''' PVFillObject.
    ''' </summary>
    Private Sub BtSend_Click(sender As Object, e As EventArgs) Handles BtAkt.Click
        Call BT_Action_Click()
    End Sub
    Private Sub BtDel_Click(sender As Object, e As EventArgs) Handles BtDel.Click
        Call BT_Action_Click()
    End Sub
    Private Sub BtZarz_Click(sender As Object, e As EventArgs) Handles BtZarz.Click
        Call BT_Action_Click()
    End Sub
    ''' <summary>
    ''' PVFillObject runs first so the item matches the active tab before any checks or sending.
    ''' Nothing is sent when no ewidencja is checked or the password prompt returns an empty string,
    ''' which InputBox also returns on Cancel.
    ''' </summary>
    Private Sub BT_Action_Click()
        '--
        Dim lObjParams As CINetExportParams = Item
        Dim lListObjEwidencje As New Collection
        Dim lLvItem As ListViewItem
        Dim lFrmElvonixSendDialog As frmElvonixSendDialog
        Dim lPassword As String = ""
        Dim lInetServiceName As String = ""
        Dim lRet As New CRet
        '--
        Call PVFillObject()
        '--
        If Trim(ObjApp.LicenseOwner.INetServiceName) = "" Or Trim(ObjApp.LicenseOwner.INetKod = "") Then
            MsgBox("Brak konfiguracji internetowej. Otwórz ewidencję ""Administracja"" i uruchom polecenie: Ustawienia->Właściciel licencji:Edycja")
            Exit Sub
        End If
        '--
        If lObjParams.Akcja = CINetExportParams.eAkcja.Usun AndAlso lObjParams.DelAll = CApp.YesNo.Yes Then
            MsgBox("Uwaga! Funkcja nie usuwa z ELVONIX Dokumentów ELVONIX oraz Głosowań. Aby usunąć z ELVONIX 'Dokumenty ELVONIX' oraz 'Głosowania' przejdż w wybranym roku do opcji 'Internet->Dokumenty ELVONIX' oraz 'Czynsze i eksploatacja->Głosowania'.", MsgBoxStyle.Exclamation, "Aktualizacja ELVONIX")
        End If
        lInetServiceName = ObjApp.LicenseOwner.INetServiceName
        '--
        If ListVEwidencje.CheckedItems.Count > 0 Then
            '--
            For Each lLvItem In ListVEwidencje.CheckedItems
                lListObjEwidencje.Add(CType(lLvItem.Tag, CTag).Item)
            Next
            '--
            If lListObjEwidencje.Count > 0 Then
                lPassword = InputBox("Podaj hasło", "Aktualizacja Internetowej Kartoteki Mieszkańca", lPassword)
                '--
                If lPassword <> "" Then

                    '--
                    lFrmElvonixSendDialog = ObjApp.fElvonixSendDialog

                    ObjApp.FrmMdi.SuspendLayout()
                    lFrmElvonixSendDialog.Show()
                    lFrmElvonixSendDialog.SuspendLayout()
                    ' Places the dialog at the bottom-right of the MDI client area, subtracting
                    ' the frame size. For example, a client height of 760 inside a form height of
                    ' 800, with a 200-high dialog, gives Top = 760 - 200 - 40 = 520.
                    lFrmElvonixSendDialog.Top = (ObjApp.FrmMdi.ClientSize.Height - lFrmElvonixSendDialog.Height) - (ObjApp.FrmMdi.Height - ObjApp.FrmMdi.ClientSize.Height)
                    lFrmElvonixSendDialog.Left = (ObjApp.FrmMdi.ClientSize.Width - lFrmElvonixSendDialog.Width) - (ObjApp.FrmMdi.Width - ObjApp.FrmMdi.ClientSize.Width)
                    lFrmElvonixSendDialog.ResumeLayout()
                    lFrmElvonixSendDialog.Focus()
                    ObjApp.FrmMdi.ResumeLayout()

                    ' Start receives the service name, the checked ewidencja objects, the filled
                    ' item and the password. A failed result is shown as a message, and the form
                    ' closes in either case.
                    lRet = lFrmElvonixSendDialog.Start(lInetServiceName, lListObjEwidencje, lObjParams, lPassword)

                    If Not lRet.BResult Then
                        lRet.MessageBox("Aktualizacja", MsgBoxStyle.Information)
                    End If

                    Me.Close()

                End If
            End If
        End If

        lListObjEwidencje = Nothing

    End Sub

    ''' <summary>
    ''' The option handlers below only re-run PVKlawisze, so dependent controls and buttons follow
    ''' the new state.
    ''' </summary>
    Private Sub ChkAktInformacjeFinansowe_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktInformacjeFinansowe.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkAktWlasciciele_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktWlasciciele.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub RbDeleteAll_CheckedChanged(sender As Object, e As EventArgs) Handles RbDeleteAll.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub RbDelInformacjeFinansowe_CheckedChanged(sender As Object, e As EventArgs) Handles RbDelInformacjeFinansowe.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub ChkAktLokale_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktLokale.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkAktZapisy_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktZapisy.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkAktDokumentyCzynszowe_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktDokumentyCzynszowe.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkAktNazwaJakoKod_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktNazwaJakoKod.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkDelDokumentyCzynszowe_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDelDokumentyCzynszowe.CheckedChanged
        Call PVKlawisze()
    End Sub
    Private Sub ChkDelZapisyKsiegowe_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDelZapisyKsiegowe.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub RbZarzWstrzymaj_CheckedChanged(sender As Object, e As EventArgs) Handles RbZarzWstrzymaj.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub RbZarzWznow_CheckedChanged(sender As Object, e As EventArgs) Handles RbZarzWznow.CheckedChanged
        Call PVKlawisze()
    End Sub


    ''' <summary>
    ''' Rok is stored before refilling because FillListVEwidencje filters ewidencje by the item's
    ''' Rok.
    ''' </summary>
    Private Sub CboRok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboRok.SelectedIndexChanged
        '---
        Dim lObjParams As CINetExportParams = Item
        Dim lsel As CListItem
        '--
        If Not IsNothing(CboRok.SelectedItem) Then
            lsel = CboRok.SelectedItem
            lObjParams.Rok = lsel.Id
            Call FillListVEwidencje()
            Call FillAllCbo()
        End If
        '--
        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' Switching tabs changes which action button PVValidateForm enables, since each button is tied
    ''' to its tab's Tag.
    ''' </summary>
    Private Sub Tab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tab.SelectedIndexChanged
        Call PVKlawisze()
    End Sub

    Private Sub ChkAktPisma_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAktPisma.CheckedChanged
        Call PVKlawisze()
    End Sub

    Private Sub CboRok_SelectedValueChanged(sender As Object, e As EventArgs) Handles CboRok.SelectedValueChanged
        If CboRok.Text <> "2012" Then

        End If
    End Sub

    Private Sub CboRok_TextChanged(sender As Object, e As EventArgs) Handles CboRok.TextChanged
        If CboRok.Text <> "2012" Then

        End If
    End Sub
End Class
