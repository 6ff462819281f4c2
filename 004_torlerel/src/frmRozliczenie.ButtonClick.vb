' Handles the toolbar and keyboard actions of the settlement editing form and works on the
' settlement held in Item. PVButtonClick maps each tag to an action: editing a meter type's
' period, opening the editor that matches a component's type, adding, opening, deleting, printing
' or e-mailing documents, recalculating and saving, importing and exporting meter readings, and
' closing. Tags it does not know go to the base class. Child forms are kept in form-level fields
' and shown modelessly. The component editor reports back through
' fSkladnikRozliczenia_PVFormEvent, which stores the edited component and refreshes the matching
' list. mvarSaved records unsaved changes: each edit sets it False, only a committed save sets it
' True, and CLOSE checks it.
Partial Public NotInheritable Class frmRozliczenie
    Inherits frmBaseDbItem

#Region " Windows Controls "

#End Region

    ''' <summary>
    ''' Returns the CRet of the action for the tag. Branches that never assign lRet return the empty
    ''' CRet created at the start, and tags not listed here return the base class result.
    ''' </summary>
    Protected Overrides Function PVButtonClick( _
                                       ByVal lStrTag As String) _
                                       As CRet

        Dim lRet As New CRet
        Dim lObjRozliczenie As CRozliczenie
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia
        Dim lObjTypMiernikaRozliczenia As CTypMiernikaRozliczenia
        Dim lObjDokRozliczenia As CDokumentRozliczenia
        Dim lObjPrintDokRozlPow As CPrintDokRozlPow

        ' Every branch works on this in-memory settlement. Only PRZELICZ, or SAVE through the base
        ' class, writes it to the database.
        lObjRozliczenie = Me.Item
        lObjSkladnikRozliczenia = Nothing

        Select Case lStrTag

            Case "OPENRODZAJMIERNIKA"

                ' Periods cannot be edited once meter readings exist. The early return also skips
                ' the list refresh further down.
                If lObjRozliczenie.SaWskazaniaMiernikow Then

                    MsgBox("Nie można edytować okresu rozliczenia dla miernika " + _
                        "ponieważ istnieją już wskazania mierników.", MsgBoxStyle.Information, "Edycja")
                    Return New CRet

                End If

                If Me.ListVTypyMiernikow.SelectedItems.Count = 1 Then

                    With New frmTypMiernikaRozliczenia

                        ' The Tag of each row in the meter-type list holds a CTag, and its Id
                        ' finds the meter type in TypyMiernikow.
                        lObjTypMiernikaRozliczenia = lObjRozliczenie.TypyMiernikow.ItemById(CType(ListVTypyMiernikow.SelectedItems(0).Tag, CTag).Id)
                        If Not IsNothing(lObjTypMiernikaRozliczenia) Then

                            .Item = lObjTypMiernikaRozliczenia
                            If .ShowDialog(Me) = DialogResult.OK Then

                                ' Copies the edited period to every other meter type that shares
                                ' any component with the edited one, so a component never has two
                                ' date ranges. Example: after type A is edited, types B and C that
                                ' both contain A's component X get A's InnaDataOdDo, DataOd and
                                ' DataDo. A type that shares no component with A keeps its own
                                ' dates.
                                For Each lObjSkladnikTypuMierRozliczenia As CSkladnikTypuMiernikaRozliczenia In lObjTypMiernikaRozliczenia.Skladniki


                                    For Each lObjTypMiernikaRozliczenia2 As CTypMiernikaRozliczenia In lObjRozliczenie.TypyMiernikow

                                        If lObjTypMiernikaRozliczenia2.Id <> lObjTypMiernikaRozliczenia.Id Then

                                            If lObjTypMiernikaRozliczenia2.Skladniki.Exist(lObjSkladnikTypuMierRozliczenia.Skladnik) Then

                                                lObjTypMiernikaRozliczenia2.InnaDataOdDo = lObjTypMiernikaRozliczenia.InnaDataOdDo
                                                lObjTypMiernikaRozliczenia2.DataOd = lObjTypMiernikaRozliczenia.DataOd
                                                lObjTypMiernikaRozliczenia2.DataDo = lObjTypMiernikaRozliczenia.DataDo

                                            End If

                                        End If


                                    Next


                                Next

                                ' The change is only in memory until the next save.
                                mvarSaved = False

                                ' Documents already built from the old parameters are now out of
                                ' date, so the user is told to recalculate.
                                If Me.ListVDokumenty.Items.Count > 0 Then

                                    MsgBox("Po zmianie istotnych parametrów rozliczenia należy ponownie przeliczyć rozliczenie.")

                                End If

                            End If

                        End If

                        ' The dialog is disposed whether or not the user confirmed it.
                        .Dispose()

                    End With

                    ' The meter-type list keeps its selected row, and the component list goes back
                    ' to its first row.
                    Me.FillListVTypyMiernikow(ListVTypyMiernikow.SelectedItems(0).Index)
                    Me.FillListVSkladnikiMierniki(0)

                End If

            Case "OPENSKLADNIKOP", _
                "OPENSKLADNIKPK", _
                "OPENSKLADNIKDOD"

                ' Each tag takes the component from its own list. Exactly one row must be
                ' selected, otherwise lObjSkladnikRozliczenia stays Nothing and no editor opens.
                Select Case lStrTag

                    Case "OPENSKLADNIKOP"

                        If Me.ListVSkladnikiMierniki.SelectedItems.Count = 1 Then

                            lObjSkladnikRozliczenia = lObjRozliczenie.Skladniki.ItemById(CType(ListVSkladnikiMierniki.SelectedItems(0).Tag, CTag).Id)

                        End If

                    Case "OPENSKLADNIKPK"

                        If Me.ListVSkladnikiSkladniki.SelectedItems.Count = 1 Then

                            lObjSkladnikRozliczenia = lObjRozliczenie.Skladniki.ItemById(CType(ListVSkladnikiSkladniki.SelectedItems(0).Tag, CTag).Id)

                        End If

                    Case "OPENSKLADNIKDOD"

                        If Me.ListVSkladnikiDod.SelectedItems.Count = 1 Then

                            lObjSkladnikRozliczenia = lObjRozliczenie.Skladniki.ItemById(CType(ListVSkladnikiDod.SelectedItems(0).Tag, CTag).Id)

                        End If

                    Case Else

                        MsgBox("Nie wybrano pozycji", MsgBoxStyle.Exclamation, "Edycja składnika rozliczenia")

                End Select

                ' Only one component editor is open at a time, because the close event sets
                ' fSkladnikRozliczenia back to Nothing. The editor class depends on the
                ' component's Typ.
                If IsNothing(fSkladnikRozliczenia) And _
                    Not IsNothing(lObjSkladnikRozliczenia) Then


                    Select Case lObjSkladnikRozliczenia.Typ

                        Case CSkladnikRozliczenia.ETyp.ZMiernika

                            fSkladnikRozliczenia = New frmSkladnikRozliczeniaWgMier()

                        Case CSkladnikRozliczenia.ETyp.ZPodzielnika

                            fSkladnikRozliczenia = New frmSkladnikRozliczeniaWgPodz()

                        Case CSkladnikRozliczenia.ETyp.Skladnik

                            fSkladnikRozliczenia = New frmSkladnikRozliczeniaWgSkl()

                        Case CSkladnikRozliczenia.ETyp.DodPoz

                            fSkladnikRozliczenia = New frmSkladnikRozliczeniaDodPoz()

                    End Select

                    fSkladnikRozliczenia.Item = lObjSkladnikRozliczenia
                    ' The editor is modeless, so this branch returns at once. Its results arrive
                    ' later in fSkladnikRozliczenia_PVFormEvent.
                    fSkladnikRozliczenia.Show()
                    fSkladnikRozliczenia.PVSetFocus("DEFAULT")

                End If

            Case "NEWDOKUMENT"

                ' The resource form comes from the application object and opens only when neither
                ' it nor a document editor is already open.
                If IsNothing(fZasoby) And _
                    IsNothing(fDokumentRozliczenia) Then

                    fZasoby = ObjApp.fZasoby
                    fZasoby.Show()
                    fZasoby.PVSetFocus("")

                End If

            Case "OPENDOKUMENT"

                If Me.ListVDokumenty.SelectedItems.Count = 1 Then

                    If IsNothing(fDokumentRozliczenia) Then

                        fDokumentRozliczenia = New frmDokumentRozliczenia()
                        ' The document is found by its row position, so the rows of ListVDokumenty
                        ' must be in the same order as Dokumenty.
                        fDokumentRozliczenia.Item = lObjRozliczenie.Dokumenty.Item(Me.ListVDokumenty.SelectedItems.Item(0).Index)
                        fDokumentRozliczenia.Show()
                        fDokumentRozliczenia.PVSetFocus("DEFAULT")

                    End If

                End If

            Case "DELETEDOKUMENT"

                If Me.ListVDokumenty.SelectedItems.Count > 0 Then

                    ' The default button is No, so pressing Enter by accident deletes nothing.
                    If MsgBox("Usunąć " & Me.ListVDokumenty.SelectedItems.Count.ToString & " dokumentów?", _
                        MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie dokumentów") = MsgBoxResult.Yes Then

                        For Each lvItem As ListViewItem In Me.ListVDokumenty.SelectedItems

                            ' In this list the row Tag holds the document object itself, not a
                            ' CTag as in the component lists.
                            lObjDokRozliczenia = lvItem.Tag
                            If Not IsNothing(lObjDokRozliczenia) Then

                                lObjRozliczenie.Dokumenty.Remove(lObjDokRozliczenia)

                            End If

                        Next

                        ' The list is refilled and the row position of the first selected item is
                        ' passed on as the index to select.
                        Me.FillListVDokumenty(Me.ListVDokumenty.SelectedItems(0).Index)
                        mvarSaved = False

                    End If

                End If

            Case "PRZELICZ"

                Dim lObjFrmProgress As New frmProgress
                Dim lLngValItemProgress As Integer = 0

                With ObjApp

                    ' The MDI window stays disabled while the recalculation runs, so the user
                    ' cannot change the settlement mid-run, and it is enabled again after the
                    ' loop.
                    .FrmMdi.Enabled = False

                    lObjFrmProgress.AllowCancel = False
                    lObjFrmProgress.ItemProgress = New CProgress(0, "Aktualizacja dat i terminu płatności", "Przeliczanie rozliczenia")
                    lObjFrmProgress.Show(Me)

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' The settlement's dates, payment term and name are copied into every document
                    ' before any component is recalculated.
                    For Each lObjDokRozliczenia In lObjRozliczenie.Dokumenty

                        lObjDokRozliczenia.DataDokumentu = lObjRozliczenie.DataRozliczenia
                        lObjDokRozliczenia.DataZdarzenia = lObjRozliczenie.DataZdarzenia
                        lObjDokRozliczenia.TerminPlatnosci = lObjRozliczenie.TerminPlatnosci
                        lObjDokRozliczenia.Tresc = lObjRozliczenie.Nazwa

                    Next

                    For Each lObjSkladnikRozliczenia In lObjRozliczenie.Skladniki

                        lLngValItemProgress += 1

                        ' Progress is the share of components already processed. Example: with 3
                        ' components, the second one gives CInt(2 / 3 * 100) = CInt(66.67) = 67.
                        lObjFrmProgress.ItemProgress = New CProgress( _
                            CInt(lLngValItemProgress / lObjRozliczenie.Skladniki.Count * 100), _
                            "Przeliczanie składnika " + lObjSkladnikRozliczenia.Skladnik.Nazwa, _
                            "Przeliczanie rozliczenia (zaczekaj chwilkę ...)")

                        lRet = lObjRozliczenie.PrzeliczSkladnik(lObjSkladnikRozliczenia)
                        ' The loop stops at the first component that fails, and its CRet is the
                        ' one reported below.
                        If Not lRet.BResult Then Exit For

                    Next

                    lObjFrmProgress.Close()
                    lObjFrmProgress = Nothing

                    .FrmMdi.Enabled = True
                    .FrmMdi.Activate()
                    Me.Activate()

                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    If lRet.BResult Then

                        If MsgBox("Rozliczenie zostało przeliczone. Zapisać zmiany?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przeliczanie") = MsgBoxResult.Yes Then

                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                            ' The save runs inside a transaction: it is committed on success and
                            ' rolled back on failure. mvarSaved becomes True only after the
                            ' commit.
                            lObjRozliczenie.BeginTrans()
                            lRet = lObjRozliczenie.Save()
                            System.Windows.Forms.Cursor.Current = Cursors.Default

                            If lRet.BResult Then

                                lObjRozliczenie.CommitTrans()
                                MsgBox("Rozliczenie zostało zapisane", MsgBoxStyle.Information, "Zapisywanie rozliczenia")

                                mvarSaved = True

                            Else

                                lObjRozliczenie.RollbackTrans()
                                lRet.MessageBox("Zapisywanie rozliczenia", MsgBoxStyle.Information)
                                mvarSaved = False

                            End If

                        Else

                            mvarSaved = False

                        End If

                    Else

                        lRet.MessageBox("Przeliczanie rozliczenia", MsgBoxStyle.Information)
                        mvarSaved = False

                    End If

                End With

                ' The document list is refilled with no row selected, whatever the outcome of the
                ' recalculation.
                Me.FillListVDokumenty(-1)

            Case "IMPORTWSKAZANIAPLIK"

                lRet = New CRet
                ' This is only a warning. The import form opens even when there are no documents.
                If lObjRozliczenie.Dokumenty.Count = 0 Then

                    MsgBox("W pierwszej kolejności utwórz dokumenty rozliczeń!", MsgBoxStyle.Information, "Import wskazań mierników")

                End If

                ' A new import form is created each time and replaces whatever fImportOdczyty held
                ' before.
                fImportOdczyty = New frmImportOdczyty
                fImportOdczyty.Item = New CImportOdczytyParams
                fImportOdczyty.Show()
                fImportOdczyty.PVSetFocus("DEFAULT")

            Case "IMPORTWSKAZANIANOTATNIK"

                If lObjRozliczenie.Dokumenty.Count = 0 Then

                    MsgBox("W pierwszej kolejności utwórz dokumenty rozliczeń!", MsgBoxStyle.Information, "Import wskazań mierników")

                End If

                fOdczytyWybor = New frmOdczytyWybor
                fOdczytyWybor.RefreshListV("", 0)
                fOdczytyWybor.Show()
                fOdczytyWybor.Activate()
                fOdczytyWybor.SetFocus()

            Case "OPENWSKAZANIE"

                If Me.ListVWskazania.SelectedItems.Count = 1 Then

                    StartEditWskazanie()

                End If

            Case "EXPORTWSKAZANIA"

                Dim lFrmSave As New SaveFileDialog

                lFrmSave.OverwritePrompt = True
                ' The suggested file name comes from the settlement name. OverwritePrompt asks
                ' before an existing file is replaced.
                lFrmSave.FileName = CApp.PrepareFileNameAndPath(lObjRozliczenie.Nazwa)
                lFrmSave.DefaultExt = "csv"
                lFrmSave.Filter = "Text files (*.csv)|*.csv"

                If lFrmSave.ShowDialog(Me) = DialogResult.OK Then

                    Cursor.Current = Cursors.WaitCursor
                    ' Writes the readings in the format the success message names.
                    lRet = lObjRozliczenie.SaveWskazaniaToFilePV2(lFrmSave.FileName)
                    Cursor.Current = Cursors.Default

                    If lRet.BResult Then

                        MsgBox("Wskazania mierników zapisano w formacie ""Pro Norsarix format 2"" do pliku " + lFrmSave.FileName, MsgBoxStyle.Information, "Zapisywanie wskazań mierników")

                    Else

                        lRet.MessageBox("Zapisywanie wskazań mierników", MsgBoxStyle.Information)

                    End If

                End If

            Case "PRINTDOKUMENT"

                If Me.ListVDokumenty.SelectedItems.Count = 1 Then

                    lObjDokRozliczenia = lObjRozliczenie.Dokumenty.Item(ListVDokumenty.SelectedItems(0).Index)

                    ' The notification is built from the application config and the document's
                    ' DataDo, then linked to this settlement and document.
                    lObjPrintDokRozlPow = New CPrintDokRozlPow(ObjApp.Config, lObjDokRozliczenia.DataDo)
                    lObjPrintDokRozlPow.Rozliczenie = lObjRozliczenie
                    lObjPrintDokRozlPow.DokumentRozliczenia = lObjDokRozliczenia

                    fPrintDokRozlPow = New frmPrintDokRozlPow
                    fPrintDokRozlPow.Item = lObjPrintDokRozlPow
                    fPrintDokRozlPow.Show()
                    fPrintDokRozlPow.PVSetFocus("DEFAULT")
                    fPrintDokRozlPow.Text = "Drukuj powiadomienie " + lObjPrintDokRozlPow.DokumentRozliczenia.NrDokumentu

                End If

            Case "SENDDOKUMENT"

                ' The SMTP settings are checked before anything else. If they fail, their error is
                ' shown and nothing is sent.
                lRet = ObjApp.CurrentUser.SmtpCfgIsOk()

                If lRet.BResult Then

                    If ListVDokumenty.SelectedItems.Count >= 1 Then

                        ' When several rows are selected, only the first document is used.
                        lObjDokRozliczenia = lObjRozliczenie.Dokumenty.Item(ListVDokumenty.SelectedItems(0).Index)

                        If Not IsNothing(lObjDokRozliczenia) Then

                            If MsgBox("Wysłać pocztą e-mail dokument " + lObjDokRozliczenia.NrDokumentu + _
                                " do " + lObjDokRozliczenia.PlatnikLokalu.Platnik.Nazwa + " ?", _
                                MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Wysyłanie") = MsgBoxResult.Yes Then

                                ' The user is asked to confirm before the payer's address is
                                ' checked. An address that is empty or only spaces stops the send.
                                If Trim(lObjDokRozliczenia.PlatnikLokalu.Platnik.Email) <> "" Then

                                    lObjPrintDokRozlPow = New CPrintDokRozlPow(ObjApp.Config, lObjDokRozliczenia.DataDo)
                                    lObjPrintDokRozlPow.Rozliczenie = lObjRozliczenie
                                    lObjPrintDokRozlPow.DokumentRozliczenia = lObjDokRozliczenia

                                    ' Sending uses its own form field, separate from
                                    ' fPrintDokRozlPow, so a print preview and a send window can
                                    ' be open together.
                                    fPrintDokRozlPowEmail = New frmPrintDokRozlPow
                                    fPrintDokRozlPowEmail.Item = lObjPrintDokRozlPow
                                    fPrintDokRozlPowEmail.Show()
                                    fPrintDokRozlPowEmail.PVSetFocus("DEFAULT")
                                    fPrintDokRozlPowEmail.Text = "Wyślij powiadomienie " + lObjDokRozliczenia.NrDokumentu

                                Else

                                    MsgBox(lObjDokRozliczenia.PlatnikLokalu.Platnik.Nazwa + " nie posiada adresu e-mail!", MsgBoxStyle.Information, "Wysyłanie dokumentu")

                                End If


                            End If

                        End If

                    End If

                Else

                    lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)

                End If

            Case "CLOSE"

                If Not mvarSaved Then

                    ' With unsaved changes the user must confirm before closing, and the default
                    ' button is No. Otherwise the close is passed straight to the base class.
                    If MsgBox("Zamknąć rozliczenie bez zapisywania wprowadzonych zmian?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Rozliczenie") = MsgBoxResult.Yes Then

                        lRet = MyBase.PVButtonClick(lStrTag)

                    End If

                Else

                    lRet = MyBase.PVButtonClick(lStrTag)

                End If


            Case Else

                lRet = MyBase.PVButtonClick(lStrTag)
                ' After the base SAVE the component and meter-type lists are rebuilt with no
                ' selection, whatever the save returned.
                If lStrTag = "SAVE" Then

                    Me.FillListVSkladnikiMierniki(-1)
                    Me.FillListVSkladnikiSkladniki(-1)
                    Me.FillListVSkladnikiDod(-1)
                    Me.FillListVTypyMiernikow(-1)

                End If

        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Receives events from the component editor that PVButtonClick opened. OK stores the edited
    ''' component, and CLOSE lets a new editor be opened.
    ''' </summary>
    Private Sub fSkladnikRozliczenia_PVFormEvent( _
        ByVal sender As System.Windows.Forms.Form, _
        ByVal e As CFormEvent) Handles fSkladnikRozliczenia.PVFormEvent

        Dim lObjRozliczenie As CRozliczenie
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia
        Dim ret As New CRet

        lObjRozliczenie = Me.Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                lObjSkladnikRozliczenia = e.Item
                ' The edited component replaces the entry at its own Index in Skladniki.
                lObjRozliczenie.Skladniki.Item(lObjSkladnikRozliczenia.Index) = lObjSkladnikRozliczenia

                mvarSaved = False

                If Me.ListVDokumenty.Items.Count > 0 Then

                    MsgBox("Po zmianie istotnych parametrów rozliczenia należy ponownie przeliczyć rozliczenie.")

                End If

                ' Only the list that shows this component type is refilled. Components of type
                ' ZMiernika and ZPodzielnika share the meter list.
                Select Case lObjSkladnikRozliczenia.Typ

                    Case CSkladnikRozliczenia.ETyp.ZMiernika, _
                        CSkladnikRozliczenia.ETyp.ZPodzielnika

                        Me.FillListVSkladnikiMierniki(-1)

                    Case CSkladnikRozliczenia.ETyp.Skladnik

                        Me.FillListVSkladnikiSkladniki(-1)

                    Case CSkladnikRozliczenia.ETyp.DodPoz

                        Me.FillListVSkladnikiDod(-1)

                End Select

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                ' Setting this to Nothing lets the open-component branch create a new editor next
                ' time.
                fSkladnikRozliczenia = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Insert and F2 work only while the matching toolbar button is enabled, so the keyboard
    ''' follows the same rules as the toolbar.
    ''' </summary>
    Private Sub ListVDokumenty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVDokumenty.KeyUp


        Select Case e.KeyCode

            Case Keys.Insert

                If Me.TBarBtDokumentyNew.Enabled Then Me.PVButtonClick("NEWDOKUMENT")

            Case Keys.F2

                If Me.TBarBtDokumentyOpen.Enabled Then
                    If Me.ListVDokumenty.SelectedItems.Count = 1 Then Me.PVButtonClick("OPENDOKUMENT")

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Turns the report into a PDF and e-mails it to the document's payer. Each step runs only if
    ''' the one before succeeded, and the first CRet that fails is returned.
    ''' </summary>
    Private Function SendDokument(ByVal lObjDokumentRozliczenia As CDokumentRozliczenia, ByVal lObjReport As CBaseReport) As CRet

        Dim lRet As New CRet
        Dim lObjCrpReport As CCrpReport
        Dim lObjEmailMessage As CEmailMessage
        Dim st As IO.Stream = Nothing
        Dim lObjRozliczenie As CRozliczenie = Item

        Cursor.Current = Cursors.WaitCursor
        lObjCrpReport = New CCrpReport
        lRet = lObjCrpReport.SetReport(lObjReport)
        Cursor.Current = Cursors.Default


        If lRet.BResult Then

            Cursor.Current = Cursors.WaitCursor
            ' st is handed to Export as Nothing and is then attached as the PDF content.
            lRet = lObjCrpReport.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, st)
            Cursor.Current = Cursors.Default

            If lRet.BResult Then

                lObjEmailMessage = New CEmailMessage
                lObjEmailMessage.From = ObjApp.CurrentUser.SmtpUserEmail
                lObjEmailMessage.To = lObjDokumentRozliczenia.PlatnikLokalu.Platnik.Email
                ' The subject joins the settlement type name, the document number and the document
                ' text, separated by spaces.
                lObjEmailMessage.Subject = lObjRozliczenie.TypRozliczenia.Nazwa + " " + _
                    lObjDokumentRozliczenia.NrDokumentu + " " + lObjDokumentRozliczenia.Tresc
                lObjEmailMessage.Body = "W załączeniu przesyłam " + lObjRozliczenie.TypRozliczenia.Nazwa
                ' The attachment always has the same file name, whatever document is sent.
                lObjEmailMessage.AddAttachment("DokRozliczenia.pdf", st)

                Cursor.Current = Cursors.WaitCursor
                lRet = ObjApp.SendEmailMessage(lObjEmailMessage)
                Cursor.Current = Cursors.Default

            End If

        End If

        Return lRet

    End Function

End Class
