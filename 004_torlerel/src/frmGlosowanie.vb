' Edits one voting record (Item, used as CGlosowanie): PVFillForm copies its fields into the
' controls, PVFillObject writes them back, and FillListVGlosy rebuilds the vote list with its
' tallies. Voters are added through the shared resource picker, whose OK events arrive in
' fZasoby_PVFormEvent. Single votes are edited in frmGlos, whose OK event puts the edited vote
' back into Glosy. Every change of data or selection ends in PVKlawisze, which enables controls
' from the Elvonix flag, the selection and PVValidateForm. The list row index is used directly as
' the index into Glosy, so rows must stay in Glosy order.
Imports System.IO

Public NotInheritable Class frmGlosowanie
    ''' <summary>
    ''' Stays True until PVFillForm has finished. While it is True, CboSposob_SelectedIndexChanged
    ''' only refreshes the controls and does not write the mode into the item or rebuild the list.
    ''' </summary>
    Private mvarLoad As Boolean = True

    ''' <summary>
    ''' Points to the application-wide picker taken from ObjApp. WithEvents lets its PVFormEvent
    ''' reach fZasoby_PVFormEvent. It is set to Nothing when the picker or this form closes.
    ''' </summary>
    Private WithEvents fZasoby As frmZasoby
    ''' <summary>
    ''' Editor for one vote, created on each GLOSYOPEN. Its OK event replaces the vote in Glosy, and
    ''' its CLOSE event clears this reference.
    ''' </summary>
    Private WithEvents fGlos As frmGlos

    Private Sub frmGlosowanie_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TSGlosy_Click(sender As Object, e As EventArgs)
        ' The clicked item's Tag string is the command key matched in PVButtonClick, such as
        ' "GLOSYNEW".
        PVButtonClick(CStr(CType(sender, ToolStripItem).Tag))
    End Sub

    Private Sub CtxMnuListVGlosy_Click(sender As Object, e As EventArgs)
        PVButtonClick(CStr(CType(sender, ToolStripMenuItem).Tag))
    End Sub

    ''' <summary>
    ''' Fills the controls from the item. The two combos are filled and preselected by the item's
    ''' own FillCbo methods, so their SelectedItem is a CListItem whose Id holds the enum value.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lGlosowanie As CGlosowanie = Item
        TxtNazwa.Text = lGlosowanie.Nazwa
        DtData.Value = lGlosowanie.Data
        DtDataOd.Value = lGlosowanie.DataOd
        DtDataDo.Value = lGlosowanie.DataDo

        lGlosowanie.FillCboRodzaj(CboRodzaj, lGlosowanie.Rodzaj)
        lGlosowanie.FillCboSposob(CboSposob, lGlosowanie.Sposob)

        ChkElvonix.Checked = lGlosowanie.Elvonix = CApp.YesNo.Yes

        TxtTresc.Text = lGlosowanie.Tresc
        TxtZalacznik.Text = lGlosowanie.ZalFileName

        ' Builds the vote list before mvarLoad is cleared, so combo events raised while filling do
        ' not overwrite Sposob.
        FillListVGlosy()
        mvarLoad = False
    End Sub

    ''' <summary>
    ''' Writes back only the header fields. The votes are edited in place in Glosy, and the
    ''' attachment is stored on the item directly by BtZalacznikAddDel_Click, so neither is copied
    ''' here.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lGlosowanie As CGlosowanie = Item
        lGlosowanie.Nazwa = TxtNazwa.Text
        lGlosowanie.Data = DtData.Value
        lGlosowanie.DataOd = DtDataOd.Value
        lGlosowanie.DataDo = DtDataDo.Value
        ' Needs a selected CListItem; its Id is cast back to the enum that FillCboRodzaj supplied.
        lGlosowanie.Rodzaj = CType(CType(CboRodzaj.SelectedItem, CListItem).Id, CGlosowanie.ERodzaj)
        lGlosowanie.Sposob = CType(CType(CboSposob.SelectedItem, CListItem).Id, CGlosowanie.ESposob)

        lGlosowanie.Tresc = TxtTresc.Text
    End Sub

    ''' <summary>
    ''' Recomputes what can be used. When Elvonix is Yes, the header and the vote commands are
    ''' disabled. Printing needs one selected row and a saved record (Id &lt;&gt; 0).
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lGlosowanie As CGlosowanie = Item

        'ELVONIX
        ChkElvonix.Enabled = False

        'ELVONIX
        TSGlosyNew.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        ' When the voting runs in ELVONIX, the vote list and all header fields are read-only.
        TSGlosyOpen.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        TSGlosyDelete.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        TsGlosyPrint.Enabled = (ListVGlosy.SelectedItems.Count = 1) And (lGlosowanie.Id <> 0)

        TxtNazwa.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        DtData.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        DtDataOd.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        DtDataDo.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        CboRodzaj.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        ' The mode can change only while the list is empty, because each vote's Udzial is set when
        ' it is added: the unit's share under Udzial and 1 under Wlasciciel_Glos.
        CboSposob.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.Items.Count = 0)
        TxtTresc.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        BtZalacznikAddDel.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No

        'Formularz - Załącznik / treść uchwały
        If TxtZalacznik.Text = "" Then
            BtZalacznikAddDel.ImageIndex = 0
        Else
            BtZalacznikAddDel.ImageIndex = 2
        End If

        ' OK and Save stay disabled until the name and text are filled and DataOd is not later
        ' than DataDo.
        Dim lValidate As Boolean = PVValidateForm.BResult

        BtOk.Enabled = lValidate
        BtSave.Enabled = lValidate

    End Sub

    ''' <summary>
    ''' Rebuilds the vote list and the summary boxes from Glosy. lSelectedIndex reselects a row
    ''' after an edit, and -1 selects nothing.
    ''' </summary>
    Private Sub FillListVGlosy(Optional lSelectedIndex As Integer = -1)

        Dim lGlosowanie As CGlosowanie = Item
        Dim lListItem As ListViewItem = Nothing
        Dim lGlos As CGlos = Nothing

        Dim lGlosyZa As Decimal = 0
        Dim lGlosyPrzeciw As Decimal = 0
        Dim lGlosyAll As Decimal = 0

        ListVGlosy.Items.Clear()

        ' One row per vote in Glosy order. Other code reads Glosy(row.Index), so filtering or
        ' sorting here would break that mapping.
        For Each lGlos In lGlosowanie.Glosy
            lListItem = New ListViewItem(lGlos.PozycjaSlownika.Nazwa)
            lListItem.ImageIndex = 0
            lListItem.SubItems.Add(lGlos.PozycjaSlownika.Adres)

            ' The total includes votes still set to Brak, so the majority below is taken from
            ' everyone on the list, not only from those who voted.
            lGlosyAll += lGlos.Udzial
            Select Case lGlos.Glos
                Case CGlos.eGlos.Za
                    lGlosyZa += lGlos.Udzial
                    lListItem.SubItems.Add("X")
                    lListItem.SubItems.Add("")
                    lListItem.SubItems.Add(Format(lGlos.DataGodzina, "yyyy-MM-dd"))
                Case CGlos.eGlos.Przeciw
                    lGlosyPrzeciw += lGlos.Udzial
                    lListItem.SubItems.Add("")
                    lListItem.SubItems.Add("X")
                    lListItem.SubItems.Add(Format(lGlos.DataGodzina, "yyyy-MM-dd"))
                Case CGlos.eGlos.Brak
                    lListItem.SubItems.Add("")
                    lListItem.SubItems.Add("")
                    lListItem.SubItems.Add("")
            End Select

            ' Weight column. It holds the share under Udzial and 1 under Wlasciciel_Glos.
            lListItem.SubItems.Add(Format(lGlos.Udzial, "0.0000"))

            If lGlos.INet = CApp.YesNo.Yes Then
                lListItem.SubItems.Add("X")
            Else
                lListItem.SubItems.Add("")
            End If

            ListVGlosy.Items.Add(lListItem)
        Next

        'Zaznaczenie pozycji
        If (lSelectedIndex >= 0) And (ListVGlosy.Items.Count - 1 >= lSelectedIndex) Then
            ListVGlosy.Items(lSelectedIndex).Selected = True
            ListVGlosy.Items(lSelectedIndex).Focused = True
        End If

        ' Majority threshold. Under Udzial it is half the total plus 0.0001: a total of 0.8000
        ' gives 0.4001.
        If lGlosowanie.Sposob = CGlosowanie.ESposob.Udzial Then
            TxtGlosyZa.Text = Format(lGlosyZa, "0.0000")
            TxtGlosyPrzeciw.Text = Format(lGlosyPrzeciw, "0.0000")
            TxtGlosyAll.Text = Format(lGlosyAll, "0.0000")
            TxtGlosyWiekszosc.Text = Format(CDbl(lGlosyAll / 2) + 0.0001, "0.0000")
        Else
            TxtGlosyZa.Text = Format(lGlosyZa, "0")
            TxtGlosyPrzeciw.Text = Format(lGlosyPrzeciw, "0")
            TxtGlosyAll.Text = Format(lGlosyAll, "0")
            ' In count mode it is floor(total / 2) + 1: 7 owners give 3 + 1 = 4, and 8 owners give
            ' 5.
            TxtGlosyWiekszosc.Text = Format(CLng(CLng(lGlosyAll) \ 2) + 1, "0")
        End If

        ' Called last so the button states reflect the new row count and selection.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Lists only the "for" votes in date order, with a running percentage of the whole list, and
    ''' marks in green the rows after which more than 50% have voted for.
    ''' </summary>
    Private Sub FillListVWyniki()
        Dim lGlosowanie As CGlosowanie = Item
        Dim lListItem As ListViewItem = Nothing
        Dim lGlos As CGlos = Nothing
        Dim lGlosyAll As Decimal = 0
        Dim lGlosyZa As Decimal = 0
        Dim lGlosyZaSorted As List(Of CGlos)
        Dim lLp As Integer

        ListVWyniki.Items.Clear()

        ' Any Sposob other than these two leaves the total at 0, and the results list stays empty.
        Select Case lGlosowanie.Sposob
            Case CGlosowanie.ESposob.Udzial
                For Each lGlos In lGlosowanie.Glosy
                    lGlosyAll += lGlos.Udzial
                Next
            Case CGlosowanie.ESposob.Wlasciciel_Glos
                lGlosyAll = lGlosowanie.Glosy.Count
        End Select

        ' Guards the division below when no votes exist or all shares are zero.
        If lGlosyAll > 0 Then

            lLp = 0
            lGlosyZaSorted = lGlosowanie.GlosyZaSortedByDate
            For Each lGlos In lGlosyZaSorted
                lLp += 1
                lListItem = New ListViewItem(CStr(lLp))
                lListItem.SubItems.Add(lGlos.PozycjaSlownika.Nazwa)
                lListItem.SubItems.Add(lGlos.PozycjaSlownika.Adres)
                lListItem.SubItems.Add(Format(lGlos.DataGodzina, "yyyy-MM-dd"))

                Select Case lGlosowanie.Sposob
                    Case CGlosowanie.ESposob.Udzial
                        lListItem.SubItems.Add(Format(lGlos.Udzial, "0.0000"))
                        lGlosyZa += lGlos.Udzial
                    Case CGlosowanie.ESposob.Wlasciciel_Glos
                        lListItem.SubItems.Add("1")
                        lGlosyZa += 1
                End Select

                ' Running share of the total. With 10 owners in count mode, the 6th "for" vote
                ' gives 60.0000 and is the first green row; every later row stays above 50 and is
                ' green too.
                lListItem.SubItems.Add(Format(lGlosyZa / lGlosyAll * 100, "0.0000"))
                If lGlosyZa / lGlosyAll * 100 > 50 Then
                    lListItem.ForeColor = Color.Green
                End If

                ListVWyniki.Items.Add(lListItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Dispatches the toolbar and menu commands by Tag. Tags not handled here go to the base class,
    ''' whose CRet is returned unchanged.
    ''' </summary>
    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Dim lGlosowanie As CGlosowanie = Item
        Dim lRet As New CRet
        Dim lGlos As CGlos = Nothing

        Select Case lStrTag
            Case "GLOSYNEW"
                ' Opens the shared picker. The owners picked there are added in
                ' fZasoby_PVFormEvent, not here.
                fZasoby = ObjApp.fZasoby
                fZasoby.Show()
                fZasoby.PVSetFocus("")
            Case "GLOSYOPEN"
                If ListVGlosy.SelectedItems.Count = 1 Then
                    ' The row index maps straight into Glosy, as FillListVGlosy keeps the same
                    ' order.
                    lGlos = lGlosowanie.Glosy(ListVGlosy.SelectedItems(0).Index)

                    fGlos = New frmGlos()
                    fGlos.Item = lGlos
                    fGlos.Show()
                    fGlos.PVSetFocus("DEFAULT")
                End If
            Case "GLOSYDELETE"
                If ListVGlosy.SelectedItems.Count = 1 Then
                    lGlos = lGlosowanie.Glosy(ListVGlosy.SelectedItems(0).Index)
                    ' Removes the vote only after a Yes answer, then rebuilds the list and tries
                    ' to keep the selection at the same index.
                    If MsgBox("Usunąć głos: " & lGlos.PozycjaSlownika.Nazwa & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie") = vbYes Then
                        lGlosowanie.Glosy.Remove(lGlos)
                        FillListVGlosy(lGlos.Index)
                    End If
                End If
            ' Sets the vote on the selected row by hand. If the vote came in over the internet
            ' (INet Yes), the user must confirm first, and No returns an empty CRet with nothing
            ' changed.
            Case "GLOSYGLOSZA", "GLOSYGLOSPRZECIW", "GLOSYGLOSBRAK"
                lGlos = lGlosowanie.Glosy(ListVGlosy.SelectedItems(0).Index)

                If lGlos.INet = CApp.YesNo.Yes Then
                    If MsgBox("Głos został oddany przez ELVONIX! Zmiana głosu spowoduje usunięcie informacji związanych z oddaniem głosu przez ELVONIX. Kontynuować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Zmiana głosu") = vbNo Then
                        Return New CRet
                    End If
                End If

                Select Case lStrTag
                    Case "GLOSYGLOSZA"
                        lGlos.Glos = CGlos.eGlos.Za
                    Case "GLOSYGLOSPRZECIW"
                        lGlos.Glos = CGlos.eGlos.Przeciw
                    Case "GLOSYGLOSBRAK"
                        lGlos.Glos = CGlos.eGlos.Brak
                End Select
                ' A manual change stamps the current system date, which later decides the row's
                ' place in GlosyZaSortedByDate and the results list.
                lGlos.DataGodzina = ObjApp.DataSystemowa

                ' The ELVONIX origin data is cleared so the vote is no longer shown in the ELVONIX column.
                lGlos.INet = CApp.YesNo.No
                lGlos.INetIp = ""
                lGlos.INetKlient = ""
                lGlos.INetTyp = CGlos.EINetTyp.Brak

                FillListVGlosy(lGlos.Index)
            Case "DATAPODJECIA"
                If MsgBox("Czy ustalić datę przekroczenia 50% głosów na podstawie zarejestrowanego czasu głosowania?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Ustal datę podjęcia") = MsgBoxResult.Yes Then
                    With lGlosowanie
                        ' WyliczStatusPodjecia works out whether and when "for" votes passed 50%.
                        ' The result is only shown in a message box and is not stored on the item.
                        Dim lStatus As CGlosowanie.CStatusPodjecia = .WyliczStatusPodjecia
                        Select Case lStatus.Status
                            Case CGlosowanie.CStatusPodjecia.EStatus.Brak
                                MsgBox("W głosowaniu nie oddano ponad 50% głosów za.", MsgBoxStyle.Information, "Status głosowania")
                            Case CGlosowanie.CStatusPodjecia.EStatus.Podjeta
                                MsgBox(Format(lStatus.Data, "yyyy-MM-dd"), MsgBoxStyle.Information, "Data przekroczenia 50%")
                        End Select
                    End With
                End If
            Case "GLOSYPRINTKARTA"
                Dim lRprt As CBaseReport = Nothing
                lGlos = lGlosowanie.Glosy(ListVGlosy.SelectedItems(0).Index)
                ' Builds the vote card report for the selected vote and shows it in a new report
                ' window. The empty SelectionFormula adds no row filter.
                lRprt = New CReportGlosowanieKarta(lGlosowanie, Nothing, New CPrintGlosowania, lGlos)
                lRprt.SelectionFormula = ""
                Dim lFReport As New frmBaseReport
                lFReport.Show()
                lFReport.SetReport(lRprt)
            Case "PRZESYLKA_EMAIL_GLOSY_EMAIL"
                Dim lFolderPrzesylekEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Glosowania)

                ' Stops with a failed CRet when no e-mail folder is configured for the voting
                ' context.
                If IsNothing(lFolderPrzesylekEmail) Then
                    MsgBox("Brak folderu przesyłek e-mail dla głosowań!")
                    Return New CRet(False, "Brak folderu przesyłek e-mail dla głosowań!")
                End If

                Dim lPrzesylkaEmail = New CPrzesylkaEmail(ObjApp.Db)

                ' This menu item is enabled only for ELVONIX votings with one selected row.
                lGlos = lGlosowanie.Glosy(ListVGlosy.SelectedItems(0).Index)
                ' The vote fills the new e-mail package from licence, register, user, period year
                ' and config values. It is saved only if this step succeeds.
                lRet = lGlos.CreatePrzesylkaEmail(lPrzesylkaEmail, lFolderPrzesylekEmail, ObjApp.LicenseOwner.INetKod, ObjApp.Ewidencja.INetKod, ObjApp.LicenseOwner.INetHttpAddress, ObjApp.CurrentUser, ObjApp.Ewidencja.AktOkres.Rok, ObjApp.Config)

                If lRet.BResult = True Then
                    ' Save runs in its own transaction: it is committed on success and rolled back
                    ' on failure, and the failed CRet is returned to the caller.
                    lPrzesylkaEmail.BeginTrans()
                    lRet = lPrzesylkaEmail.Save()

                    If lRet.BResult = True Then
                        lPrzesylkaEmail.CommitTrans()

                        MsgBox("Utworzono przesyłkę E-mail.", MsgBoxStyle.Information, "Przesyłka E-mail")
                    Else
                        lPrzesylkaEmail.RollbackTrans()
                    End If
                Else
                    lRet.MessageBox("Tworzenie przesyłki E-mail", MsgBoxStyle.Information)
                End If
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' The context menu has its own enabling rules, evaluated each time it opens. The vote commands
    ''' need Elvonix No and one selected row, while the e-mail command needs Elvonix Yes.
    ''' </summary>
    Private Sub CtxMnuListVGlosy_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CtxMnuListVGlosy.Opening
        Dim lGlosowanie As CGlosowanie = Item

        CtxMnuListVGlosyNew.Enabled = lGlosowanie.Elvonix = CApp.YesNo.No
        CtxMnuListVGlosyOpen.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        CtxMnuListVGlosyDelete.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        CtxMnuListVGlosyGlosZa.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        CtxMnuListVGlosyGlosPrzeciw.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        CtxMnuListVGlosyGlosBrak.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.No) And (ListVGlosy.SelectedItems.Count = 1)
        CtxMnuListVGlosyEmailGl.Enabled = (lGlosowanie.Elvonix = CApp.YesNo.Yes) And (ListVGlosy.SelectedItems.Count = 1)
    End Sub

    ''' <summary>
    ''' Returns a CRet holding only a flag, with no message: False when the name or text is blank
    ''' after trimming or the date range is reversed. Equal dates are accepted.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True
        Dim lGlosowanie As CGlosowanie = Item

        If Trim(TxtNazwa.Text) = "" Then
            lRet = False
        End If

        If Trim(TxtTresc.Text) = "" Then
            lRet = False
        End If

        If DtDataOd.Value > DtDataDo.Value Then
            lRet = False
        End If

        Return New CRet(lRet)
    End Function

    ''' <summary>
    ''' Toggles the attachment. With no file name it asks for a file, checks its type with
    ''' AllowZalFileType and a 400 KB limit, then reads the bytes into the item. With a file name
    ''' set it clears the name and the data.
    ''' </summary>
    Private Sub BtZalacznikAddDel_Click(sender As Object, e As EventArgs) Handles BtZalacznikAddDel.Click
        Dim lGlosowanie As CGlosowanie = Item
        Dim lRet As New CRet
        Dim lFile As New CFileTools

        If lGlosowanie.ZalFileName = "" Then

            Dim Dialog As OpenFileDialog = New OpenFileDialog()

            If Dialog.ShowDialog(Me) = DialogResult.OK Then
                lRet = lGlosowanie.AllowZalFileType(Dialog.FileName)
                If lRet.BResult = True Then
                    Dim lFileInfo As New System.IO.FileInfo(Dialog.FileName)
                    ' The limit is 1024 * 400 = 409600 bytes; a file of exactly that size is
                    ' accepted.
                    If lFileInfo.Length <= 1024 * 400 Then
                        lRet = lFile.ReadFromFile(Dialog.FileName, lGlosowanie.ZalBinaryData)
                        If lRet.BResult = True Then
                            lGlosowanie.ZalFileName = IO.Path.GetFileName(Dialog.FileName)
                            TxtZalacznik.Text = lGlosowanie.ZalFileName
                        Else
                            ' After a failed read, the data and the name are cleared together so
                            ' the item does not hold a name without matching bytes.
                            lGlosowanie.ZalBinaryData = Nothing
                            lGlosowanie.ZalFileName = ""
                            TxtZalacznik.Text = ""
                        End If
                    Else
                        MsgBox("Wybrany plik przekracza dozwolony rozmiar! Maksymalny rozmiar pliku to 400 KB.", MsgBoxStyle.Exclamation, "Nowy dokument ELVONIX")
                    End If
                Else
                    lRet.MessageBox("Załącznik", MsgBoxStyle.Information)
                End If
            End If
        Else
            lGlosowanie.ZalBinaryData = Nothing
            lGlosowanie.ZalFileName = ""
            TxtZalacznik.Text = ""
        End If

        PVKlawisze()
    End Sub

    Private Sub BtZalacznik_Click(sender As Object, e As EventArgs) Handles BtZalacznik.Click
        Dim lGlosowanie As CGlosowanie = Item
        Dim lFile As CTempFile = Nothing
        Dim lRet As New CRet
        If lGlosowanie.ZalFileName <> "" Then
            ' Writes the stored bytes to a temporary file, with the extension from
            ' GetZalFileTypeExt, and opens it with the program the system links to that type.
            ' Errors are only shown.
            lFile = New CTempFile(lGlosowanie.ZalBinaryData, lGlosowanie.GetZalFileTypeExt)
            Try
                Process.Start(lFile.TempPathAndFileName)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Załącznik")
            End Try
        End If
        PVKlawisze()
    End Sub

    Private Sub frmGlosowanie_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fZasoby = Nothing
    End Sub

    ''' <summary>
    ''' Handles the picker's events. A building or property adds every unit owner only while the
    ''' list is still empty. A single unit adds its owner unless that owner is already on the list.
    ''' CLOSE drops the reference.
    ''' </summary>
    Private Sub fZasoby_PVFormEvent(sender As Form, e As CFormEvent) Handles fZasoby.PVFormEvent
        Dim lGlosowanie As CGlosowanie = Item
        Dim lPozycjaSlownika As CPozycjaSlownika = Nothing
        Dim lPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lGlos As CGlos = Nothing
        Dim lLokal As CLokal = Nothing
        Dim lBudynek As CBudynek = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' Switches on the runtime type name of the picked object, so each case casts
                ' e.Item to the matching class.
                Select Case TypeName(e.Item)
                    Case "CBudynek"
                        ' Bulk adding runs only on an empty list, so a building or property picked
                        ' later adds nothing and shows no message.
                        If lGlosowanie.Glosy.Count = 0 Then
                            For Each lLokal In CType(e.Item, CBudynek).Lokale
                                ' Owner of the unit as of the voting date. Units with no owner on
                                ' that date are reported one by one and skipped, and the loop goes
                                ' on.
                                lPlatnikLokalu = lLokal.Platnicy.GetPlatnikLokalu(Nothing, lGlosowanie.Data)

                                If Not IsNothing(lPlatnikLokalu) Then
                                    lGlos = New CGlos(lGlosowanie)
                                    lGlos.Lokal = lLokal
                                    lGlos.PozycjaSlownika = lPlatnikLokalu.Wlasciciel

                                    Select Case lGlosowanie.Sposob
                                        Case CGlosowanie.ESposob.Udzial
                                            lGlos.Udzial = lLokal.Udzial
                                        Case CGlosowanie.ESposob.Wlasciciel_Glos
                                            lGlos.Udzial = 1
                                    End Select

                                    lGlosowanie.AddGlos(lGlos, lGlosowanie.Sposob)
                                Else
                                    MsgBox("Brak właściciela na dzień głosowania dla lokalu nr " & lLokal.NrLokalu & "!", MsgBoxStyle.Exclamation, "Dodawanie właściciela")
                                End If
                            Next
                            FillListVGlosy()
                        End If
                    Case "CNieruchomosc"
                        If lGlosowanie.Glosy.Count = 0 Then
                            For Each lBudynek In CType(e.Item, CNieruchomosc).Budynki
                                For Each lLokal In lBudynek.Lokale
                                    ' Under Udzial, units with a zero share are skipped silently.
                                    ' Under Wlasciciel_Glos they are still added with a weight of
                                    ' 1.
                                    If lLokal.Udzial = 0 And lGlosowanie.Sposob = CGlosowanie.ESposob.Udzial Then
                                        'Lokal musi mieć udział > 0
                                    Else
                                        lPlatnikLokalu = lLokal.Platnicy.GetPlatnikLokalu(Nothing, lGlosowanie.Data)

                                        If Not IsNothing(lPlatnikLokalu) Then
                                            lGlos = New CGlos(lGlosowanie)
                                            lGlos.Lokal = lLokal
                                            lGlos.PozycjaSlownika = lPlatnikLokalu.Wlasciciel

                                            Select Case lGlosowanie.Sposob
                                                Case CGlosowanie.ESposob.Udzial
                                                    lGlos.Udzial = lLokal.Udzial
                                                Case CGlosowanie.ESposob.Wlasciciel_Glos
                                                    lGlos.Udzial = 1
                                            End Select

                                            lGlosowanie.AddGlos(lGlos, lGlosowanie.Sposob)
                                        Else
                                            MsgBox("Brak właściciela na dzień głosowania dla lokalu nr " & lLokal.NrLokalu & "!", MsgBoxStyle.Exclamation, "Dodawanie właściciela")
                                        End If
                                    End If
                                Next
                            Next
                            FillListVGlosy()
                        End If
                    Case "CLokal"
                        lPlatnikLokalu = CType(e.Item, CLokal).Platnicy.GetPlatnikLokalu(Nothing, lGlosowanie.Data)

                        If Not IsNothing(lPlatnikLokalu) Then
                            ' Duplicates are checked by owner, not by unit, so a second unit of
                            ' the same owner is refused.
                            If IsNothing(lGlosowanie.Glosy.GetItemByPozycjaSlownika(lPlatnikLokalu.Wlasciciel)) Then
                                lGlos = New CGlos(lGlosowanie)
                                lGlos.Lokal = CType(e.Item, CLokal)
                                lGlos.PozycjaSlownika = lPlatnikLokalu.Wlasciciel

                                Select Case lGlosowanie.Sposob
                                    Case CGlosowanie.ESposob.Udzial
                                        lGlos.Udzial = CType(e.Item, CLokal).Udzial
                                    Case CGlosowanie.ESposob.Wlasciciel_Glos
                                        lGlos.Udzial = 1
                                End Select

                                lGlosowanie.AddGlos(lGlos, lGlosowanie.Sposob)

                                ' Selects the new vote through its Index, which AddGlos is
                                ' expected to have set.
                                FillListVGlosy(lGlos.Index)
                            Else
                                MsgBox("Właściciel " & lPlatnikLokalu.Wlasciciel.Nazwa & " jest już na liście do głosowania!", MsgBoxStyle.Exclamation, "Dodawanie właściciela")
                            End If
                        Else
                            MsgBox("Brak właściciela na dzień głosowania dla lokalu nr " & CType(e.Item, CLokal).NrLokalu & "!", MsgBoxStyle.Exclamation, "Dodawanie właściciela")
                        End If
                End Select
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZasoby = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The editor returns the edited vote. Its Index places it back into Glosy, and the list is
    ''' rebuilt with that row selected.
    ''' </summary>
    Private Sub fGlos_PVFormEvent(sender As Form, e As CFormEvent) Handles fGlos.PVFormEvent
        Dim lGlosowanie As CGlosowanie = Item
        Dim lGlos As CGlos = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lGlos = CType(e.Item, CGlos)
                lGlosowanie.Glosy.Item(lGlos.Index) = lGlos
                FillListVGlosy(lGlos.Index)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fGlos = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the button states after a click on the kind combo; the kind value itself is
    ''' written back only in PVFillObject.
    ''' </summary>
    Private Sub CboRodzaj_Click(sender As Object, e As EventArgs) Handles CboRodzaj.Click
        PVKlawisze()
    End Sub

    Private Sub CboSposob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSposob.SelectedIndexChanged
        ' After loading, a mode change goes into the item at once and rebuilds the list, so the
        ' tallies and the majority switch between the share format and the count format.
        If Not mvarLoad Then
            Dim lGlosowanie As CGlosowanie = Item
            lGlosowanie.Sposob = CType(CType(CboSposob.SelectedItem, CListItem).Id, CGlosowanie.ESposob)
            FillListVGlosy()
        End If
        PVKlawisze()
    End Sub

    Private Sub ListVGlosy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVGlosy.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The results list is rebuilt each time its tab is shown, so it reflects the votes as they are
    ''' at that moment.
    ''' </summary>
    Private Sub Tab_Selected(sender As Object, e As TabControlEventArgs) Handles Tab.Selected
        If e.TabPage Is TabWyniki Then
            FillListVWyniki()
        End If
    End Sub
End Class
