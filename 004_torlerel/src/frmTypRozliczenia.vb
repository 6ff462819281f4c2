''' <summary>
''' Edits one CTypRozliczenia held in the inherited Item: PVFillForm copies it into the controls,
''' PVFillObject writes the controls back, and PVValidateForm decides whether OK and Save are
''' enabled. Three ListViews mirror the object's TypyMiernikow, Skladniki and DodPozycje
''' collections, and each list row's Index doubles as the position in its collection. Entries are
''' added through picker forms held in WithEvents fields, whose PVFormEvent OK events append to the
''' collections and whose CLOSE events clear the field. Almost every control change routes to
''' PVKlawisze, which recomputes toolbar, radio, text box and OK/Save enabled states from the
''' current controls.
''' </summary>
Public NotInheritable Class frmTypRozliczenia

    ''' <summary>
    ''' Picker for the Skladniki tab; while set, its OK events feed .Skladniki through
    ''' fSkladniki_PVFormEvent.
    ''' </summary>
    Private WithEvents fSkladniki As frmSkladniki
    Private WithEvents fTypyMiernikow As frmTypyMiernikow
    ''' <summary>
    ''' Same form type as fSkladniki, but its OK events feed .DodPozycje instead; TBar_ButtonClick
    ''' keeps at most one of the two fields set at a time.
    ''' </summary>
    Private WithEvents fSkladnikiDodPozycje As frmSkladniki

#Region " Sub & Functions "

    ''' <summary>
    ''' The three lists and four radio buttons share single handlers with no Handles clause, so they
    ''' are attached here at load; each handler only calls PVKlawisze.
    ''' </summary>
    Private Sub frmTypRozliczenia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ListVMierniki.SelectedIndexChanged, AddressOf ListV_SelectedIndexChanged
        AddHandler ListVSkladniki.SelectedIndexChanged, AddressOf ListV_SelectedIndexChanged
        AddHandler ListVDodPozycje.SelectedIndexChanged, AddressOf ListV_SelectedIndexChanged

        AddHandler RbTypMierniki.CheckedChanged, AddressOf RbTyp_CheckedChanged
        AddHandler RbTypPodzielniki.CheckedChanged, AddressOf RbTyp_CheckedChanged
        AddHandler RbTypSkladniki.CheckedChanged, AddressOf RbTyp_CheckedChanged
        AddHandler RbTypAll.CheckedChanged, AddressOf RbTyp_CheckedChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        ' The radio buttons are set from .Typ by equality, so a Typ value matching none of the
        ' four cases leaves all of them unchecked.
        With DirectCast(Item, CTypRozliczenia)
            TxtNazwa.Text = .Nazwa

            ' Only non-Zaliczka document types with IdTypu 1 are offered, and the object's current
            ' type is passed as the item to preselect.
            ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, _
                "SELECT Id, Nazwa FROM tbTypyDokumentowCzynszowych " & _
                "WHERE Zaliczka = " & CApp.YesNo.No & _
                    " AND IdTypu = 1", _
                New CListItem(.TypDokumentuCzynszowego.Id), Nothing)

            RbTypMierniki.Checked = (.Typ = CTypRozliczenia.ETypRozliczenia.WgMiernikow)
            RbTypPodzielniki.Checked = (.Typ = CTypRozliczenia.ETypRozliczenia.WgPodzielnikow)
            RbTypSkladniki.Checked = (.Typ = CTypRozliczenia.ETypRozliczenia.WgSkladnikow)
            RbTypAll.Checked = (.Typ = CTypRozliczenia.ETypRozliczenia.All)

            ' The checkbox state encodes whether a VAT document type exists at all; PVFillObject
            ' turns an unchecked box back into Nothing.
            ChkTypDokumentuVat.Checked = Not IsNothing(.TypDokumentuCzynszowegoVat)
            If Not IsNothing(.TypDokumentuCzynszowegoVat) Then
                ObjApp.FillAnyCbo(CboTypDokumentuVat, _
                    "SELECT Id, Nazwa FROM tbTypyDokumentowCzynszowych " & _
                    "WHERE IdTypu <> 3" & _
                        " AND Zaliczka = " & CApp.YesNo.No & " ", _
                    New CListItem(.TypDokumentuCzynszowegoVat.Id), Nothing)
            Else
                ' The combo is filled even when there is no VAT type so that choices are ready if
                ' the user ticks the checkbox; nothing is preselected.
                ObjApp.FillAnyCbo(CboTypDokumentuVat, _
                    "SELECT Id, Nazwa FROM tbTypyDokumentowCzynszowych " & _
                    "WHERE IdTypu <> 3" & _
                        " AND Zaliczka = " & CApp.YesNo.No & " ", _
                    Nothing, Nothing)
            End If

            ' Each Fill call ends with PVKlawisze, so button and radio states are recomputed from
            ' the freshly loaded lists.
            FillListVMierniki()
            FillListVSkladniki()
            FillListVDodPozycje()

            ChkObInfEnCieplna.Checked = .ObInfEnCieplna = CApp.YesNo.Yes
            TxtObInfEnCieplnaKontakty.Text = .ObInfEnCieplnaKontaktyDoOrg
            TxtObInfEnCieplnaWww.Text = .ObInfEnCieplnaWww
            TxtObInfEnCieplnaProcedury.Text = .ObInfEnCieplnaProcedury

        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        With DirectCast(Item, CTypRozliczenia)

            .Nazwa = TxtNazwa.Text

            ' Each radio is tested separately; if none is checked, .Typ keeps its previous value.
            If RbTypMierniki.Checked Then
                .Typ = CTypRozliczenia.ETypRozliczenia.WgMiernikow
            End If

            If RbTypPodzielniki.Checked Then
                .Typ = CTypRozliczenia.ETypRozliczenia.WgPodzielnikow
            End If

            If RbTypSkladniki.Checked Then
                .Typ = CTypRozliczenia.ETypRozliczenia.WgSkladnikow
            End If

            If RbTypAll.Checked Then
                .Typ = CTypRozliczenia.ETypRozliczenia.All
            End If

            ' A new CTypDokumentuCzynszowego is built from the selected item's Id alone. OK and
            ' Save are only enabled when PVValidateForm finds a selection here.
            .TypDokumentuCzynszowego = New CTypDokumentuCzynszowego _
                (DirectCast(CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)

            ' When the checkbox is on, validation also requires a selection in CboTypDokumentuVat,
            ' so the cast below expects a CListItem.
            If ChkTypDokumentuVat.Checked Then
                .TypDokumentuCzynszowegoVat = New CTypDokumentuCzynszowego _
                    (DirectCast(CboTypDokumentuVat.SelectedItem, CListItem).Id)
            Else
                .TypDokumentuCzynszowegoVat = Nothing
            End If

            ' The checkbox is stored as CApp.YesNo rather than a Boolean; the three text fields
            ' below are written regardless of its state.
            If ChkObInfEnCieplna.Checked Then
                .ObInfEnCieplna = CApp.YesNo.Yes
            Else
                .ObInfEnCieplna = CApp.YesNo.No
            End If

            .ObInfEnCieplnaKontaktyDoOrg = TxtObInfEnCieplnaKontakty.Text
            .ObInfEnCieplnaWww = TxtObInfEnCieplnaWww.Text
            .ObInfEnCieplnaProcedury = TxtObInfEnCieplnaProcedury.Text

        End With

    End Sub

    ''' <summary>
    ''' Called after nearly every change on the form, including at the end of each list refill and
    ''' each picker event, to recompute which actions are allowed.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        With DirectCast(Item, CTypRozliczenia)

            If TabMPS.SelectedTab Is TabMierniki Then
                TBarBtDelete.Enabled = (ListVMierniki.SelectedItems.Count = 1)
                ' New meter types are only allowed for the Mierniki, Podzielniki or All modes; on
                ' the Skladniki tab only Skladniki or All mode allows additions, and the
                ' DodPozycje tab always allows them.
                TBarBtNew.Enabled = (RbTypMierniki.Checked Or RbTypPodzielniki.Checked Or RbTypAll.Checked)
            ElseIf TabMPS.SelectedTab Is TabSkladniki Then
                TBarBtDelete.Enabled = (ListVSkladniki.SelectedItems.Count = 1)
                TBarBtNew.Enabled = (RbTypSkladniki.Checked Or RbTypAll.Checked)
            ElseIf TabMPS.SelectedTab Is TabDodPozycje Then
                TBarBtDelete.Enabled = (ListVDodPozycje.SelectedItems.Count = 1)
                TBarBtNew.Enabled = True
            End If

            ' The mode is locked once either the Mierniki or the Skladniki list holds a row;
            ' DodPozycje rows do not lock it. Example: adding one meter type disables all four
            ' radio buttons until it is deleted again.
            RbTypMierniki.Enabled = Not (ListVMierniki.Items.Count > 0 Or ListVSkladniki.Items.Count > 0)
            RbTypPodzielniki.Enabled = Not (ListVMierniki.Items.Count > 0 Or ListVSkladniki.Items.Count > 0)
            RbTypSkladniki.Enabled = Not (ListVMierniki.Items.Count > 0 Or ListVSkladniki.Items.Count > 0)
            RbTypAll.Enabled = Not (ListVMierniki.Items.Count > 0 Or ListVSkladniki.Items.Count > 0)
            CboTypDokumentuVat.Enabled = ChkTypDokumentuVat.Checked

            TxtObInfEnCieplnaKontakty.Enabled = ChkObInfEnCieplna.Checked
            TxtObInfEnCieplnaWww.Enabled = ChkObInfEnCieplna.Checked
            TxtObInfEnCieplnaProcedury.Enabled = ChkObInfEnCieplna.Checked

            ' OK and Save follow the same validation result, so neither can be used while
            ' PVValidateForm fails.
            Dim bEnabled As Boolean = PVValidateForm().BResult

            BtOk.Enabled = bEnabled
            BtSave.Enabled = bEnabled
        End With
    End Sub

    ''' <summary>
    ''' Returns a plain pass/fail CRet with no message; the result is only used to enable or disable
    ''' buttons, not to tell the user what is missing.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        ' walidacja formularza
        Dim bOk As Boolean = True

        ' Trim makes a name of only spaces count as empty.
        If Trim(TxtNazwa.Text) = "" Then
            bOk = False
        End If

        If IsNothing(CboTypDokumentuCzynszowego.SelectedItem) Then
            bOk = False
        End If

        If ChkTypDokumentuVat.Checked And IsNothing(CboTypDokumentuVat.SelectedItem) Then
            bOk = False
        End If

        If RbTypMierniki.Checked And ListVMierniki.Items.Count = 0 Then
            bOk = False
        End If

        ' Podzielniki mode is checked against the Mierniki list too, since both modes keep their
        ' entries in TypyMiernikow.
        If RbTypPodzielniki.Checked And ListVMierniki.Items.Count = 0 Then
            bOk = False
        End If

        If RbTypSkladniki.Checked And ListVSkladniki.Items.Count = 0 Then
            bOk = False
        End If

        ' All mode needs both lists filled. Example: two meter types and zero Skladniki fail; one
        ' of each passes.
        If RbTypAll.Checked And (ListVMierniki.Items.Count = 0 Or ListVSkladniki.Items.Count = 0) Then
            bOk = False
        End If

        ' These three fields are required only while the checkbox is ticked; they are compared
        ' without Trim, so spaces alone pass.
        If ChkObInfEnCieplna.Checked And TxtObInfEnCieplnaKontakty.Text = "" Then
            bOk = False
        End If

        If ChkObInfEnCieplna.Checked And TxtObInfEnCieplnaWww.Text = "" Then
            bOk = False
        End If

        If ChkObInfEnCieplna.Checked And TxtObInfEnCieplnaProcedury.Text = "" Then
            bOk = False
        End If

        Return New CRet(bOk)

    End Function

    ''' <summary>
    ''' lIntIndex is the row to select and focus after rebuilding; the default -1 matches no row, so
    ''' nothing is selected.
    ''' </summary>
    Private Sub FillListVMierniki(Optional ByVal lIntIndex As Int32 = -1)

        With DirectCast(Item, CTypRozliczenia)
            ListVMierniki.Items.Clear()
            ListVMierniki.SmallImageList = ImgListV

            ' One row is added per collection entry in enumeration order, which keeps each row's
            ' Index equal to that entry's position, the assumption the DELETE branch relies on.
            For Each Miernik As CTypMiernikaTypuRozliczenia In .TypyMiernikow
                Dim li As ListViewItem = ListVMierniki.Items.Add(Miernik.TypMiernika.Nazwa)
                li.ImageIndex = 0

                If li.Index = lIntIndex Then
                    li.Selected = True
                    li.Focused = True
                End If
            Next
            PVKlawisze()
        End With

    End Sub

    ''' <summary>
    ''' Same rebuild as FillListVMierniki, over .Skladniki, showing each entry's Skladnik.Nazwa.
    ''' </summary>
    Private Sub FillListVSkladniki(Optional ByVal lIntIndex As Int32 = -1)

        With DirectCast(Item, CTypRozliczenia)
            ListVSkladniki.Items.Clear()
            ListVSkladniki.SmallImageList = ImgListV

            For Each Skladnik As CSkladnikTypuRozliczenia In .Skladniki
                Dim li As ListViewItem = ListVSkladniki.Items.Add(Skladnik.Skladnik.Nazwa)
                li.ImageIndex = 0

                If li.Index = lIntIndex Then
                    li.Selected = True
                    li.Focused = True
                End If
            Next
            PVKlawisze()
        End With

    End Sub

    ''' <summary>
    ''' Same rebuild over .DodPozycje; these rows never affect the radio-button lock in PVKlawisze.
    ''' </summary>
    Private Sub FillListVDodPozycje(Optional ByVal lIntIndex As Int32 = -1)

        With DirectCast(Item, CTypRozliczenia)
            ListVDodPozycje.Items.Clear()
            ListVDodPozycje.SmallImageList = ImgListV

            For Each DodPozycja As CDodPozycjaTypuRozliczenia In .DodPozycje
                Dim li As ListViewItem = ListVDodPozycje.Items.Add(DodPozycja.Skladnik.Nazwa)
                li.ImageIndex = 0

                If li.Index = lIntIndex Then
                    li.Selected = True
                    li.Focused = True
                End If
            Next
            PVKlawisze()
        End With

    End Sub

#End Region

#Region " Buttons & MenuBar "

    Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
        Handles TBar.ButtonClick
        With DirectCast(Item, CTypRozliczenia)
            ' The toolbar button is identified by its Tag string, and the action applies to
            ' whichever tab is selected.
            Select Case CStr(e.Button.Tag)

                Case "NEW"

                    If TabMPS.SelectedTab Is TabMierniki Then

                        ' A picker is opened only if none is held yet; otherwise the existing one
                        ' is just brought forward, so repeated NEW clicks do not open duplicates.
                        If IsNothing(fTypyMiernikow) Then
                            fTypyMiernikow = ObjApp.fTypyMiernikow
                            fTypyMiernikow.Show()
                        End If
                        fTypyMiernikow.Focus()

                    ElseIf TabMPS.SelectedTab Is TabSkladniki Then
                        If IsNothing(fSkladniki) Then
                            ' fSkladniki and fSkladnikiDodPozycje are both filled from
                            ' ObjApp.fSkladniki. The other field is cleared first, so that if both
                            ' would refer to the same form, its OK event is handled only by the
                            ' handler for the current tab.
                            fSkladnikiDodPozycje = Nothing
                            fSkladniki = ObjApp.fSkladniki
                            fSkladniki.Show()
                        End If
                        fSkladniki.SetFocus()

                    ElseIf TabMPS.SelectedTab Is TabDodPozycje Then
                        If IsNothing(fSkladnikiDodPozycje) Then
                            fSkladniki = Nothing
                            fSkladnikiDodPozycje = ObjApp.fSkladniki
                            fSkladnikiDodPozycje.Show()
                        End If
                        fSkladnikiDodPozycje.SetFocus()

                    End If

                Case "DELETE"

                    If TabMPS.SelectedTab Is TabMierniki Then
                        If ListVMierniki.SelectedItems.Count = 1 Then
                            ' The selected row's Index is used to find the collection entry, which
                            ' is valid because the lists are rebuilt in collection order. The
                            ' refill without an index leaves nothing selected, so PVKlawisze then
                            ' disables Delete.
                            .TypyMiernikow.Remove(.TypyMiernikow(ListVMierniki.SelectedItems(0).Index))
                            FillListVMierniki()
                        End If

                    ElseIf TabMPS.SelectedTab Is TabSkladniki Then
                        If ListVSkladniki.SelectedItems.Count = 1 Then
                            .Skladniki.Remove(.Skladniki(ListVSkladniki.SelectedItems(0).Index))
                            FillListVSkladniki()
                        End If

                    ElseIf TabMPS.SelectedTab Is TabDodPozycje Then
                        If ListVDodPozycje.SelectedItems.Count = 1 Then
                            .DodPozycje.Remove(.DodPozycje(ListVDodPozycje.SelectedItems(0).Index))
                            FillListVDodPozycje()
                        End If

                    End If

            End Select
        End With
    End Sub

#Region " Dodaj składnik "

    ''' <summary>
    ''' Clearing the WithEvents fields detaches their handlers, so pickers that stay open no longer
    ''' write into this form's object.
    ''' </summary>
    Private Sub frmTypRozliczenia_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fSkladniki = Nothing
        fTypyMiernikow = Nothing
        fSkladnikiDodPozycje = Nothing
    End Sub

    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, _
        ByVal e As kcomponents.CFormEvent) Handles fSkladniki.PVFormEvent
        With DirectCast(Item, CTypRozliczenia)
            Select Case e.Event

                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                    Dim Skladnik As CSkladnik = DirectCast(e.Item, CSkladnik)

                    ' A Skladnik is accepted only if it is in neither .Skladniki nor .DodPozycje,
                    ' so one Skladnik cannot appear in both lists.
                    If Not .Skladniki.Exist(Skladnik) And Not .DodPozycje.Exist(Skladnik) Then

                        ' Also rejected if any meter type already in TypyMiernikow lists a
                        ' Skladnik with the same Id. Exit Sub skips the PVKlawisze call at the end
                        ' of this handler.
                        For Each Miernik As CTypMiernikaTypuRozliczenia In .TypyMiernikow
                            For Each Skl As CSkladnikTypuMiernika In Miernik.TypMiernika.Skladniki
                                If Skl.Skladnik.Id = Skladnik.Id Then
                                    MsgBox("Składnik " & Skladnik.Nazwa & " jest rozliczany przez miernik.", vbExclamation + MsgBoxStyle.OkOnly, "Dodawanie składnika")
                                    Exit Sub
                                End If
                            Next
                        Next

                        Dim skladnikTypuRozl As New CSkladnikTypuRozliczenia

                        skladnikTypuRozl.Skladnik = Skladnik

                        .Skladniki.Add(skladnikTypuRozl)

                        ' The new entry's Index is passed so the refilled list selects and focuses
                        ' the row at that position.
                        FillListVSkladniki(skladnikTypuRozl.Index)

                    Else

                        MsgBox("Składnik " & Skladnik.Nazwa & " jest już zdefiniowany.", vbExclamation + MsgBoxStyle.OkOnly, "Dodawanie składnika")

                    End If

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                    ' The picker reported closing, so the field is cleared; the next NEW click
                    ' then opens a fresh picker.
                    fSkladniki = Nothing

            End Select
        End With

        PVKlawisze()

    End Sub

#End Region

#Region " Dodaj miernik "

    Private Sub fTypyMiernikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, _
        ByVal e As kcomponents.CFormEvent) Handles fTypyMiernikow.PVFormEvent

        With DirectCast(Item, CTypRozliczenia)
            Select Case e.Event

                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                    Dim TypMiernika As CTypMiernika = DirectCast(e.Item, CTypMiernika)

                    Dim mRet As New CRet()

                    ' Select Case True picks the first checked radio button. Only Mierniki mode
                    ' (which rejects Udzial) and Podzielniki mode (which rejects Zuzycie)
                    ' constrain RodzajPomiaru; Skladniki and All accept any meter type.
                    Select Case True

                        Case RbTypMierniki.Checked
                            If TypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Udzial Then
                                mRet = New CRet(False, "Zły typ miernika. Wymierz miernik mierzący faktyczne zużycie.")
                            End If

                        Case RbTypPodzielniki.Checked
                            If TypMiernika.RodzajPomiaru = CTypMiernika.eRodzajPomiaru.Zuzycie Then
                                mRet = New CRet(False, "Zły typ miernika. Wymierz miernik mierzący udział w zużyciu.")
                            End If

                    End Select

                    ' mRet is replaced with a failing CRet only on a mismatch. A meter type
                    ' already present is skipped silently, unlike duplicates in the Skladnik
                    ' handlers, which show a message.
                    If mRet.BResult Then

                        If Not .TypyMiernikow.Exist(TypMiernika) Then

                            Dim miernikTypuRozl As New CTypMiernikaTypuRozliczenia

                            miernikTypuRozl.TypMiernika = TypMiernika
                            .TypyMiernikow.Add(miernikTypuRozl)
                            FillListVMierniki(miernikTypuRozl.Index)

                        End If
                    Else

                        ' The failure text set above is shown to the user through the CRet itself.
                        mRet.MessageBox("Wybór typu miernika.", MsgBoxStyle.Information)

                    End If

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                    fTypyMiernikow = Nothing

            End Select
        End With

        PVKlawisze()

    End Sub

#End Region

#Region " Dodaj składnik do dodatkowych pozycji "

    ''' <summary>
    ''' Mirrors fSkladniki_PVFormEvent with the same duplicate and meter checks, but appends a
    ''' CDodPozycjaTypuRozliczenia to .DodPozycje.
    ''' </summary>
    Private Sub fSkladnikiDodPozycje_PVFormEvent(ByVal sender As System.Windows.Forms.Form, _
        ByVal e As kcomponents.CFormEvent) Handles fSkladnikiDodPozycje.PVFormEvent
        With DirectCast(Item, CTypRozliczenia)
            Select Case e.Event

                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                    Dim Skladnik As CSkladnik = DirectCast(e.Item, CSkladnik)

                    If Not .Skladniki.Exist(Skladnik) And Not .DodPozycje.Exist(Skladnik) Then

                        For Each Miernik As CTypMiernikaTypuRozliczenia In .TypyMiernikow
                            For Each Skl As CSkladnikTypuMiernika In Miernik.TypMiernika.Skladniki
                                If Skl.Skladnik.Id = Skladnik.Id Then
                                    MsgBox("Składnik " & Skladnik.Nazwa & " jest rozliczany przez miernik.", vbExclamation + MsgBoxStyle.OkOnly, "Dodawanie składnika")
                                    Exit Sub
                                End If
                            Next
                        Next

                        Dim skladnikTypuRozl As New CDodPozycjaTypuRozliczenia

                        skladnikTypuRozl.Skladnik = Skladnik

                        .DodPozycje.Add(skladnikTypuRozl)

                        FillListVDodPozycje(skladnikTypuRozl.Index)

                    Else

                        MsgBox("Składnik " & Skladnik.Nazwa & " jest już zdefiniowany.", vbExclamation + MsgBoxStyle.OkOnly, "Dodawanie składnika")

                    End If

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                    fSkladnikiDodPozycje = Nothing

            End Select
        End With

        PVKlawisze()

    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' The handlers below only call PVKlawisze, so enabled states follow every checkbox, radio, tab
    ''' and selection change.
    ''' </summary>
    Private Sub ChkTypDokumentuVat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkTypDokumentuVat.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub RbTyp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub TabMPS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabMPS.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub TabMPS_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabMPS.TabIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub ChkObInfEnCieplna_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkObInfEnCieplna.CheckedChanged
        PVKlawisze()
    End Sub

#End Region

#End Region

End Class
