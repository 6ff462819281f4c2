' Edits one CSprawa held in Item: PVFillForm copies its fields into the controls and fills the
' document and person lists, and PVFillObject writes the controls back and derives Status from the
' completion check box and Zleceniobiorca. Toolbar buttons, context-menu items and list keys all
' pass a string tag to ButtonClick, which adds, opens or removes CDokumentSprawy and COsobaSprawy
' entries. Counterparty choice and person editing run in separate forms held in fKontrahenci and
' fOsobaSprawy, whose PVFormEvent handlers apply the result and clear the field on close. Almost
' every change ends in PVKlawisze, which recomputes which controls are enabled.
Imports torlerel.frmBaseExplorer
Imports torlerel.CFormEvent
Imports torlerel.CApp

Public NotInheritable Class frmSprawa
#Region "Private fields"
    ''' <summary>
    ''' Holds the dictionary form opened by BtKontrahent_Click; WithEvents lets
    ''' fKontrahenci_PVFormEvent receive its OK and close events, and the field is set to Nothing on
    ''' close.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow
    ''' <summary>
    ''' Holds the single open person editor; ButtonClick creates one only while this is Nothing, so
    ''' NEWOSOBA and OPENOSOBA do nothing while an editor is already open, until its close event
    ''' resets the field.
    ''' </summary>
    Private WithEvents fOsobaSprawy As frmOsobaSprawy
#End Region


#Region "Event handlers of controls"
    ''' <summary>
    ''' Both context menus share one Popup handler and all six menu items share Ctx_Click, which
    ''' routes by the item's Tag, so a new item needs a matching Tag and a Case in ButtonClick.
    ''' </summary>
    Private Sub frmSprawa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CtxMnuDokumenty.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuOsoby.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuDokumentyNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuDokumentyOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuDokumentyDelete.Click, AddressOf Ctx_Click
        AddHandler CtxMnuOsobyNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuOsobyOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuOsobyDelete.Click, AddressOf Ctx_Click
        ListVDokumenty.ContextMenu = CtxMnuDokumenty
        ListVOsoby.ContextMenu = CtxMnuOsoby
    End Sub
#End Region

#Region "Overrides Methods"
    ''' <summary>
    ''' Without a register whose Id is nonzero only a message is shown and no control is filled.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim Sprawa As CSprawa = Item

        If IsNothing(Sprawa.RejestrSpraw) OrElse Sprawa.RejestrSpraw.Id = 0 Then
            MsgBox("Nie wybrano rejestru!")
        Else
            ' Caption format is the register name, two spaces, a dash, FriendName, then nr and the
            ' case number.
            Me.Text = Sprawa.RejestrSpraw.Nazwa & "  - " & Sprawa.FriendName() & " nr " & Sprawa.NrSprawy
            DtData.Value = Sprawa.Data
            TxtNazwa.Text = Sprawa.Nazwa
            TxtNrSprawy.Text = Sprawa.NrSprawy

            ' Counterparty is shown as name, town and street joined by comma and space;
            ' fKontrahenci_PVFormEvent rebuilds the same format, so both must change together.
            TxtKontrahent.Text = Sprawa.Kontrahent.Nazwa & ", " & Sprawa.Kontrahent.Miejscowosc & ", " & Sprawa.Kontrahent.Ulica

            ' CboStatus shows the current status preselected, but PVKlawisze keeps it disabled, so
            ' status is changed only through the completion check box.
            CSprawa.FillCboStatus(CboStatus, New CListItem(Sprawa.Status))
            TxtTresc.Text = Sprawa.Tresc
            TxtTrescZamkniecia.Text = Sprawa.TrescZamkniecia


            ' The check box mirrors only the Zalatwiona status; Otwarta and Zlecona both leave it
            ' clear.
            ChkZakonczona.Checked = Sprawa.Status = CSprawa.eStatus.Zalatwiona

            ' Both list fills select the entry with index 0 and end by calling PVKlawisze, so
            ' enabled states match the loaded data.
            FillListV(0)
            FillDekretacja()
            FillListVOsoby(0)
        End If
    End Sub

    Private Sub FillDekretacja()
        Dim Sprawa As CSprawa = Item

        TxtTrescDekretacji.Text = Sprawa.TrescDekretacji
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Spr As CSprawa = Item

        Spr.Data = DtData.Value
        ' DataDokumentu is kept equal to Data, so it has no control of its own.
        Spr.DataDokumentu = Spr.Data
        Spr.Nazwa = TxtNazwa.Text
        Spr.NrSprawy = TxtNrSprawy.Text
        If Spr.RejestrSpraw.AutoNumer = CApp.YesNo.No Then Spr.NrSprawy = TxtNrSprawy.Text
        Spr.Tresc = TxtTresc.Text
        Spr.TrescZamkniecia = TxtTrescZamkniecia.Text
        Spr.TrescDekretacji = TxtTrescDekretacji.Text

        ' Status is derived rather than read from CboStatus: checked gives Zalatwiona; unchecked
        ' gives Zlecona when Zleceniobiorca is set and Otwarta when it is Nothing.
        If Not ChkZakonczona.Checked Then
            If IsNothing(Spr.Zleceniobiorca) Then
                Spr.Status = CSprawa.eStatus.Otwarta
            Else
                Spr.Status = CSprawa.eStatus.Zlecona
            End If
        Else
            Spr.Status = CSprawa.eStatus.Zalatwiona
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Spr As CSprawa = Item
        Dim FlagIsValidated As Boolean = True
        Dim FlagEnabled As Boolean
        MyBase.PVKlawisze()

        ' Counterparty and text fields are editable only while the case is Otwarta, and the date
        ' only for an item whose Id is 0.
        BtKontrahent.Enabled = Spr.Status = CSprawa.eStatus.Otwarta
        CboStatus.Enabled = False
        DtData.Enabled = Spr.Id = 0

        TxtNrSprawy.Enabled = Spr.RejestrSpraw.AutoNumer = CApp.YesNo.No And Spr.Status = CSprawa.eStatus.Otwarta
        TxtTresc.Enabled = Spr.Status = CSprawa.eStatus.Otwarta
        ' FlagIsValidated starts True, so it ends up True exactly when the status is Otwarta or
        ' Zlecona; it gates the person toolbar and the decree text, locking them once the case is
        ' Zalatwiona.
        FlagIsValidated = FlagIsValidated _
                        And (Spr.Status = CSprawa.eStatus.Otwarta Or Spr.Status = CSprawa.eStatus.Zlecona)


        TBarOsoby.Enabled = FlagIsValidated
        TxtTrescDekretacji.Enabled = FlagIsValidated
        TxtTrescZamkniecia.Enabled = ChkZakonczona.Checked


        ' When the case has persons, the completion box is enabled only if ExistZleceniodawca
        ' finds the current user; with no persons its Enabled value is left as it was.
        If Spr.Osoby.Count > 0 Then
            ChkZakonczona.Enabled = _
                Spr.Osoby.ExistZleceniodawca(ObjApp.CurrentUser)
        End If
        TBarDokumentyDelete.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        TBarDokumentyNew.Enabled = True
        TBarDokumentyOpen.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        TBarOsobyDelete.Enabled = (ListVOsoby.SelectedItems.Count = 1) And FlagIsValidated
        TBarOsobyNew.Enabled = FlagIsValidated
        TBarOsobyOpen.Enabled = (ListVOsoby.SelectedItems.Count = 1) And FlagIsValidated
        ' OK and Save follow PVValidateForm on every PVKlawisze call, so they stay disabled until
        ' each check there passes.
        FlagEnabled = PVValidateForm.BResult
        BtOk.Enabled = FlagEnabled
        BtSave.Enabled = FlagEnabled

    End Sub

    ''' <summary>
    ''' Returns the first failing check as a CRet with False and a message, testing register,
    ''' counterparty, manual number and closing text in that order; otherwise a CRet built from
    ''' Flag.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim Flag As Boolean = True
        Dim Spr As CSprawa = Item

        If IsNothing(Spr.RejestrSpraw) Then Return New CRet(False, "Nie wybrano rejestru spraw!")

        If IsNothing(Spr.Kontrahent) OrElse Spr.Kontrahent.Id = 0 Then
            Return New CRet(False, "Nie wybrano kontrahenta!")
        End If

        ' A number is required only when the register has AutoNumer No; Trim$ makes a blank-only
        ' entry count as missing.
        If (Spr.RejestrSpraw.AutoNumer = CApp.YesNo.No) And (Trim$(TxtNrSprawy.Text) = "") Then
            Return New CRet(False, "Brak numeru!")
        End If


        If Spr.Kontrahent.Id = 0 Then Return New CRet(False, "Nie wybrano kontrahenta!")

        ' Finishing the case needs a non-blank closing text, which matches TxtTrescZamkniecia
        ' being enabled only while the box is checked.
        If ChkZakonczona.Checked And (Trim$(TxtTrescZamkniecia.Text) = "") Then Return New CRet(False, "Brak treści zakończenia sprawy!")

        Return New CRet(Flag)
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Rebuilds the document list from Spr.Dokumenty; the first column shows Index plus one, so the
    ''' document with Index 0 appears as 1, and the row whose Index equals IndexPozycji is selected,
    ''' focused and scrolled into view.
    ''' </summary>
    Private Sub FillListV(ByVal IndexPozycji As Integer)
        Dim Spr As CSprawa = Item

        ' SuspendLayout and ResumeLayout bracket the clear and refill so the list is laid out
        ' once.
        ListVDokumenty.SuspendLayout()
        ListVDokumenty.Items.Clear()

        Dim Dok As CDokumentSprawy
        Dim LvItem As ListViewItem
        For Each Dok In Spr.Dokumenty
            LvItem = ListVDokumenty.Items.Add(CStr(Dok.Index + 1))
            LvItem.SubItems.Add(Dok.Nazwa)
            LvItem.SubItems.Add(Dok.User.NazwiskoIImie)
            If Dok.Index = IndexPozycji Then
                LvItem.Selected = True
                LvItem.Focused = True
                LvItem.EnsureVisible()
            End If

        Next

        ListVDokumenty.ResumeLayout()
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Rebuilds the person list: assignee with Nazwa in parentheses, Termin as yyyy-MM-dd, assigner
    ''' likewise, then T with TrescWykonania when Zalatwiona is Yes, otherwise N with
    ''' TrescDekretacji.
    ''' </summary>
    Private Sub FillListVOsoby(ByVal IndexPozycji As Integer)
        Dim Spr As CSprawa = Item

        ListVOsoby.SuspendLayout()
        ListVOsoby.Items.Clear()

        Dim Osoba As COsobaSprawy
        Dim LvItem As ListViewItem

        For Each Osoba In Spr.Osoby

            LvItem = ListVOsoby.Items.Add(Osoba.Zleceniobiorca.NazwiskoIImie & _
                                                "(" & Osoba.Zleceniobiorca.Nazwa & ")")
            LvItem.SubItems.Add(Format$(Osoba.Termin, "yyyy-MM-dd"))
            LvItem.SubItems.Add(Osoba.Zleceniodawca.NazwiskoIImie & _
                                                "(" & Osoba.Zleceniodawca.Nazwa & ")")

            If Osoba.Zalatwiona = CApp.YesNo.Yes Then
                LvItem.SubItems.Add("T")
                LvItem.SubItems.Add(Osoba.TrescWykonania)
            Else
                LvItem.SubItems.Add("N")
                LvItem.SubItems.Add(Osoba.TrescDekretacji)
            End If
            If Osoba.Index = IndexPozycji Then
                LvItem.Selected = True
                LvItem.Focused = True
                LvItem.EnsureVisible()
            End If
        Next

        ListVOsoby.ResumeLayout()
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Copies the matching toolbar buttons' Enabled values into the menu items, and for open and
    ''' delete also requires exactly one selected row, since ButtonClick reads SelectedItems(0).
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As EventArgs)
        Dim Spr As CSprawa = Item

        CtxMnuDokumentyNew.Enabled = TBarDokumentyNew.Enabled
        CtxMnuDokumentyOpen.Enabled = TBarDokumentyOpen.Enabled And _
                                                (ListVDokumenty.SelectedItems.Count = 1)
        CtxMnuDokumentyDelete.Enabled = TBarDokumentyDelete.Enabled And _
                                               (ListVDokumenty.SelectedItems.Count = 1)


        CtxMnuOsobyNew.Enabled = TBarOsobyNew.Enabled
        CtxMnuOsobyOpen.Enabled = TBarOsobyOpen.Enabled And _
                                                (ListVOsoby.SelectedItems.Count = 1)
        CtxMnuOsobyDelete.Enabled = TBarOsobyDelete.Enabled And _
                                               (ListVOsoby.SelectedItems.Count = 1)
    End Sub

    Private Sub Ctx_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is cast to PVContextMenu.CMenuItem and its Tag is passed on as the command
        ' string, the same dispatch the toolbar buttons use.
        Dim MenuItem As PVContextMenu.CMenuItem = sender
        ButtonClick(MenuItem.Tag)
    End Sub

    ''' <summary>
    ''' Dispatches document and person commands by tag and ends with PVKlawisze for every tag,
    ''' including ones no Case matches.
    ''' </summary>
    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim Spr As CSprawa = Item
        Dim Dokument As CDokumentSprawy = Nothing
        Dim Osoba As COsobaSprawy = Nothing
        Dim ChoosedFile As OpenFileDialog

        Select Case lStrTag
            'Dokumenty
            Case "NEWDOKUMENT"
                ' The dialog accepts one existing file; on cancel nothing is added.
                ChoosedFile = New OpenFileDialog
                ChoosedFile.CheckFileExists = True
                ChoosedFile.Multiselect = False
                If ChoosedFile.ShowDialog() = DialogResult.OK Then
                    Dokument = New CDokumentSprawy(Spr)
                    Dokument.SrcFile = ChoosedFile.FileName
                    Spr.Dokumenty.Add(Dokument)

                    ' FillListV reselects the row whose Index equals the new document's Index.
                    FillListV(Dokument.Index)
                End If
            Case "OPENDOKUMENT"
                ' The row position in the list view is used as the index into Spr.Dokumenty, which
                ' holds because FillListV adds one row per document in collection order.
                Dokument = Spr.Dokumenty(ListVDokumenty.SelectedItems(0).Index)
                Try
                    ' Process.Start opens the file with its associated program; any failure is
                    ' shown as a message instead of propagating.
                    Process.Start(Dokument.FileNameAndPath)
                Catch xc As Exception
                    MsgBox(xc.Message, MsgBoxStyle.Exclamation, Title:="Otwieranie pliku")
                End Try
            Case "DELETEDOKUMENT"
                Dokument = Spr.Dokumenty(ListVDokumenty.SelectedItems(0).Index)
                ' Only the user who attached a document may remove it; the confirmation defaults
                ' to No through DefaultButton2.
                If Dokument.User.Id = ObjApp.CurrentUser.Id Then
                    If MsgBox("Usunąć dokument " & Dokument.Nazwa & "?", _
                               MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                                "Usuwanie") = MsgBoxResult.Yes Then
                        Spr.Dokumenty.Remove(Dokument)
                        FillListV(0)
                    End If
                Else
                    MsgBox("Nie można usunąć dokumentu załączonego przez innego użytkownika!", _
                                MsgBoxStyle.Exclamation, "Usuwanie załączonego dokumentu")
                End If
                'Osoby
            Case "NEWOSOBA"
                ' The new COsobaSprawy starts with the current user as Zleceniodawca and the
                ' current decree text; it is not added to Spr.Osoby here but in
                ' fOsobaSprawy_PVFormEvent on OK.
                If IsNothing(fOsobaSprawy) Then
                    fOsobaSprawy = New frmOsobaSprawy
                    Osoba = New COsobaSprawy(Spr)
                    Osoba.Zleceniodawca = ObjApp.CurrentUser
                    Osoba.TrescDekretacji = TxtTrescDekretacji.Text
                    fOsobaSprawy.Item = Osoba
                    fOsobaSprawy.Show()
                    fOsobaSprawy.PVSetFocus("DEFAULT")
                End If
            Case "OPENOSOBA"
                Osoba = Spr.Osoby(ListVOsoby.SelectedItems(0).Index)

                If IsNothing(fOsobaSprawy) Then
                    fOsobaSprawy = New frmOsobaSprawy
                    fOsobaSprawy.Item = Spr.Osoby(ListVOsoby.SelectedItems(0).Index)
                    fOsobaSprawy.Show()
                    fOsobaSprawy.PVSetFocus("DEFAULT")
                End If
            Case "DELETEOSOBA"
                Osoba = Spr.Osoby(ListVOsoby.SelectedItems(0).Index)

                ' After a confirmed removal the list is rebuilt and reselects index 0.
                If MsgBox("Usunąć dekretację dla " & Osoba.Zleceniobiorca.NazwiskoIImie & "?", _
                           MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                            "Usuwanie") = MsgBoxResult.Yes Then
                    Spr.Osoby.Remove(Osoba)
                    FillListVOsoby(0)
                End If
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Toolbar buttons pass their Tag to the same ButtonClick dispatcher as the context menu.
    ''' </summary>
    Private Sub TBarDokumenty_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarDokumenty.ButtonClick
        ButtonClick(e.Button.Tag)
    End Sub

    Private Sub TBarOsoby_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarOsoby.ButtonClick
        ButtonClick(e.Button.Tag)
    End Sub


#End Region

#Region "Event Handlers"
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Selection changes re-run PVKlawisze so open and delete follow the number of selected rows.
    ''' </summary>
    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVOsoby_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVOsoby.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' F2 opens and Insert adds a document, each only when the matching toolbar button is enabled;
    ''' Handled is set only when the command runs.
    ''' </summary>
    Private Sub ListVDokumenty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVDokumenty.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If (ListVDokumenty.SelectedItems.Count = 1) And TBarDokumentyOpen.Enabled Then
                    ButtonClick("OPENDOKUMENT")
                    e.Handled = True
                End If
            Case Keys.Insert
                If TBarDokumentyNew.Enabled Then
                    ButtonClick("NEWDOKUMENT")
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub BtKontrahent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtKontrahent.Click
        ' The dictionary form is requested for three dictionary types; its choice arrives through
        ' fKontrahenci_PVFormEvent.
        fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.KsiazkaAdresowa)
        fKontrahenci.Show()
        fKontrahenci.PVSetFocus()

    End Sub

    Private Sub frmSprawa_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fKontrahenci = Nothing
    End Sub

    ''' <summary>
    ''' On OK a new CPozycjaSlownika is built from the chosen position's Id, so Kontrahent gets its
    ''' own instance rather than the dictionary form's object, and the text box is rebuilt in the
    ''' PVFillForm format.
    ''' </summary>
    Private Sub fKontrahenci_PVFormEvent(sender As Object, e As CFormEvent) Handles fKontrahenci.PVFormEvent
        Dim Spr As CSprawa = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fKontrahenci = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim Pozycja As CPozycjaSlownika = e.Item
                Spr.Kontrahent = New CPozycjaSlownika(Pozycja.Id)
                TxtKontrahent.Text = Spr.Kontrahent.Nazwa & ", " & Spr.Kontrahent.Miejscowosc & ", " & Spr.Kontrahent.Ulica
        End Select
        PVKlawisze()
    End Sub


    ''' <summary>
    ''' On OK an entry with Index 0 or more replaces the slot at that index; a negative Index marks
    ''' a new entry, added only if no existing entry has the same Zleceniobiorca. For example, Index
    ''' -1 with an assignee already present shows a message and leaves Spr.Osoby unchanged.
    ''' </summary>
    Private Sub fOsobaSprawy_PVFormEvent(sender As Form, e As CFormEvent) Handles fOsobaSprawy.PVFormEvent
        Dim Spr As CSprawa = Item
        Dim Osoba As COsobaSprawy = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fOsobaSprawy = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Osoba = e.Item
                If Osoba.Index >= 0 Then
                    Spr.Osoby(Osoba.Index) = Osoba
                Else
                    If Not Spr.Osoby.ExistZleceniobiorca(Osoba.Zleceniobiorca) Then
                        Spr.Osoby.Add(Osoba)
                    Else
                        MsgBox("Osoba: " & Osoba.Zleceniobiorca.NazwiskoIImie & " już posiada dekretację w tej sprawie!", MsgBoxStyle.Exclamation, "Dekretacja")
                    End If
                End If
                FillListVOsoby(Osoba.Index)
        End Select
        PVKlawisze()
    End Sub


    ''' <summary>
    ''' Refuses to mark the case finished while any person has Zalatwiona No, unchecking the box
    ''' after a message; while PVFilling is True the check is skipped.
    ''' </summary>
    Private Sub ChkZakonczona_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChkZakonczona.Click
        Dim Spr As CSprawa = Item
        Dim Osoba As COsobaSprawy = Nothing

        If Not PVFilling And ChkZakonczona.Checked Then
            For Each Osoba In Spr.Osoby
                If Osoba.Zalatwiona = CApp.YesNo.No Then
                    MsgBox("Jedna z osób nie zakończyła zleconego zadania. Sprawy nie można zakończyć.", _
                           MsgBoxStyle.Exclamation, "Sprawa")
                    ChkZakonczona.Checked = False
                    Exit For
                End If
            Next
        End If
        PVKlawisze()
    End Sub

#End Region
End Class
