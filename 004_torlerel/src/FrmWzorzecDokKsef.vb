''' <summary>
''' Edits a CWzorzecDokKsef held in Item: PVFillForm copies its fields into the text boxes,
''' PVFillObject copies them back, and FillListVPozycje shows its Pozycje with a summary of each
''' position's Zapisy. Two account pickers fill TxtNrKonta2XX and TxtNrKonta4XX, and a child
''' position form adds or replaces entries in Pozycje. The WithEvents fields hold whichever child
''' forms are open, and they are set back to Nothing when those forms close. PVKlawisze runs after
''' each change to refresh the account name labels and the enabled state of the buttons.
''' </summary>
Public NotInheritable Class FrmWzorzecDokKsef

    Inherits frmBaseDbItem


    ''' <summary>
    ''' Holds the open position form. PVButtonClick opens a new one only while this is Nothing, so
    ''' at most one can be open at a time.
    ''' </summary>
    Private WithEvents fPozycjaWzorcaDokKsef As frmPozycjaWzorcaDokKsef
    ''' <summary>
    ''' Both picker fields are assigned the same ObjApp.FrmPlanKont, so only one of them is kept set
    ''' at a time. That way only the matching handler receives the picker's events.
    ''' </summary>
    Private WithEvents fPlanKontNrKonta2XX As frmPlanKont
    Private WithEvents fPlanKontNrKonta4XX As frmPlanKont


    ''' <summary>
    ''' Fills the controls from Item. FillListVPozycje ends by calling PVKlawisze, so the buttons
    ''' reflect the loaded data. A template that already has positions opens on TabZlozony.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim Obj As CWzorzecDokKsef = Item
        Me.Text = Obj.FriendName


        TxtNazwa.Text = Obj.Nazwa

        TxtSort.Text = CStr(Obj.Sort)

        TxtNip.Text = Obj.Nip
        TxtNrKonta2XX.Text = Obj.NrKonta2XX
        TxtNrKonta4XX.Text = Obj.NrKonta4XX
        FillNazwy()

        FillListVPozycje()

        If Obj.Pozycje.Count > 0 Then
            Me.Tab.SelectedTab = TabZlozony
        End If

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim Obj As CWzorzecDokKsef = Item

        Obj.Nazwa = TxtNazwa.Text
        ' Text is converted implicitly when assigned. PVValidateForm keeps BtOk and BtSave
        ' disabled unless the text is numeric with an absolute value no greater than
        ' Integer.MaxValue.
        Obj.Sort = TxtSort.Text
        Obj.Nip = TxtNip.Text
        Obj.NrKonta2XX = TxtNrKonta2XX.Text
        Obj.NrKonta4XX = TxtNrKonta4XX.Text
    End Sub

    ''' <summary>
    ''' Rebuilds the list in Pozycje order, so each row's Index equals its position's index in
    ''' Pozycje; OPEN and DELETE rely on this. A subitem such as "Wn 201-1, Ma 402" lists the
    ''' entries. The default of -1 selects no row.
    ''' </summary>
    Private Sub FillListVPozycje(Optional ByVal lIntIndex As Integer = -1)
        Dim Obj As CWzorzecDokKsef = Item
        Dim Pozycja As CPozycjaWzorcaDokKsef
        Dim NewListVI As ListViewItem

        Dim lStrZapis As String = ""

        ListV.Items.Clear()
        ListV.SmallImageList = ImgListV

        For Each Pozycja In Obj.Pozycje

            NewListVI = ListV.Items.Add(Pozycja.Nazwa)
            lStrZapis = ""
            For Each Zapis As CZapisWzorcaDokKsef In Pozycja.Zapisy
                If lStrZapis <> "" Then lStrZapis &= ", "
                Select Case Zapis.Strona
                    Case CApp.WnMa.Wn
                        lStrZapis &= "Wn " & Zapis.NrKonta

                    Case CApp.WnMa.Ma
                        lStrZapis &= "Ma " & Zapis.NrKonta
                End Select
            Next


            NewListVI.SubItems.Add(lStrZapis)
            NewListVI.ImageIndex = 0

            '** Zaznaczenie aktualnej pozycji
            If NewListVI.Index = lIntIndex Then
                NewListVI.Selected = True
                NewListVI.Focused = True
            End If
        Next


        ' Clearing the list dropped any selection, so the Open and Delete buttons must be
        ' re-evaluated.
        PVKlawisze()

    End Sub

    Private Sub FillNazwy()
        ' A lookup runs only for text of at least 5 characters that contains "-". For example,
        ' "201-01" has length 6 and "-" at position 4, so it is looked up; "201" just clears the
        ' label. A nonzero InStr result counts as True.
        If Len(TxtNrKonta2XX.Text) >= 5 And InStr(TxtNrKonta2XX.Text, "-") Then
            Dim Obj As New CKonto(ObjApp.Db)
            Obj.FillByNrKonta(TxtNrKonta2XX.Text)
            ' An Id above zero means an account was found. Otherwise the label is cleared.
            If Obj.Id > 0 Then
                LblNazwaKonta2XX.Text = Obj.Nazwa
            Else
                LblNazwaKonta2XX.Text = ""
            End If

        Else
            LblNazwaKonta2XX.Text = ""
        End If

        If Len(TxtNrKonta4XX.Text) >= 5 And InStr(TxtNrKonta4XX.Text, "-") Then
            Dim Obj As New CKonto(ObjApp.Db)
            Obj.FillByNrKonta(TxtNrKonta4XX.Text)
            If Obj.Id > 0 Then
                LblNazwaKonta4XX.Text = Obj.Nazwa
            Else
                LblNazwaKonta4XX.Text = ""
            End If

        Else
            LblNazwaKonta4XX.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs FillNazwy on every refresh, so each call may query the database for both account
    ''' numbers.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim bOK As Boolean

        FillNazwy()

        ' Adding a position needs a NIP. Opening or deleting needs exactly one selected row, which
        ' keeps the index used in PVButtonClick valid.
        TBarBtNew.Enabled = (TxtNip.Text <> "")
        TBarBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
        TBarBtDelete.Enabled = (ListV.SelectedItems.Count = 1)

        bOK = PVValidateForm.BResult
        BtOk.Enabled = bOK
        BtSave.Enabled = bOK
    End Sub

    ''' <summary>
    ''' Requires a non-blank name, a sort value within the Integer range, a NIP that is empty or
    ''' passes CApp.ValidateNip, and a 2XX account. The 4XX account is required only while the
    ''' template has no positions.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bOK As Boolean = True
        Dim Obj As CWzorzecDokKsef = Item

        If Trim(TxtNazwa.Text) = "" Then
            Return New CRet(False)
        ElseIf Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            Return New CRet(False)
        End If

        If TxtNip.Text <> "" Then
            If Not CApp.ValidateNip(TxtNip.Text) Then
                Return New CRet(False)
            End If
        End If


        If Trim(TxtNrKonta2XX.Text) = "" Then
            Return New CRet(False)
        ElseIf Obj.Pozycje.Count = 0 Then
            If Trim(TxtNrKonta4XX.Text) = "" Then
                Return New CRet(False)
            End If
        End If

        Return New CRet(bOK)
    End Function

    ''' <summary>
    ''' Handles the form's own button tags. Any other tag goes to the base class.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim Obj As CWzorzecDokKsef = Item

        Select Case lStrTag

            Case "NRKONTA2XX"
                ' Clearing the other picker field detaches its handler, so the OK event from the
                ' shared picker updates only the 2XX account.
                fPlanKontNrKonta4XX = Nothing
                fPlanKontNrKonta2XX = ObjApp.FrmPlanKont
                fPlanKontNrKonta2XX.Show()
                fPlanKontNrKonta2XX.PVSetFocus()

            Case "NRKONTA4XX"

                fPlanKontNrKonta2XX = Nothing
                fPlanKontNrKonta4XX = ObjApp.FrmPlanKont
                fPlanKontNrKonta4XX.Show()
                fPlanKontNrKonta4XX.PVSetFocus()

            Case "NEW"
                If IsNothing(fPozycjaWzorcaDokKsef) Then
                    ' The first position is built directly rather than through the child form. It
                    ' has one Ma entry on the 2XX account, with a single amount of type WrBrutto,
                    ' and is named after the template.
                    If Obj.Pozycje.Count = 0 Then

                        Dim NewObj As New CPozycjaWzorcaDokKsef(Obj)
                        NewObj.Nazwa = TxtNazwa.Text

                        Dim NewZapis As New CZapisWzorcaDokKsef(NewObj)
                        NewZapis.NrKonta = TxtNrKonta2XX.Text
                        NewZapis.Strona = CApp.WnMa.Ma
                        Dim objKwota As New CKwotaZapisuWzorcaDokKsef(NewZapis)
                        objKwota.TypKwoty = CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrBrutto
                        NewZapis.Kwoty.Add(objKwota)

                        NewObj.Zapisy.Add(NewZapis)

                        Obj.Pozycje.Add(NewObj)
                        FillListVPozycje(0)
                    Else

                        fPozycjaWzorcaDokKsef = New frmPozycjaWzorcaDokKsef

                        Dim ObjPoz As New CPozycjaWzorcaDokKsef(Obj)
                        ObjPoz.Nazwa = TxtNazwa.Text
                        fPozycjaWzorcaDokKsef.Item = ObjPoz

                        fPozycjaWzorcaDokKsef.Show()
                        fPozycjaWzorcaDokKsef.PVSetFocus("DEFAULT")
                    End If


                End If

            Case "OPEN"
                If IsNothing(fPozycjaWzorcaDokKsef) Then
                    fPozycjaWzorcaDokKsef = New frmPozycjaWzorcaDokKsef
                    ' The selected row's Index is used as the position index, following the same
                    ' ordering as FillListVPozycje.
                    fPozycjaWzorcaDokKsef.Item = Obj.Pozycje(ListV.SelectedItems(0).Index)
                    fPozycjaWzorcaDokKsef.Show()
                    fPozycjaWzorcaDokKsef.PVSetFocus("DEFAULT")
                End If

            Case "DELETE"
                If ListV.SelectedItems.Count > 0 Then
                    ' Removes the position at the selected row's index, then rebuilds the list
                    ' with no row selected.
                    Obj.Pozycje.RemoveAt(ListV.SelectedItems(0).Index)
                    FillListVPozycje()
                End If

            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return New CRet
    End Function

    '** Kontrola zamknięcia okna Pozycje księgowania
    Private Sub fPozycjaWzorcaDokKsef_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaWzorcaDokKsef.PVFormEvent
        ' On CLOSE the field is cleared so a new position form can be opened. On OK a position
        ' with Index of 0 or more replaces the entry at that index, and any other position is
        ' appended.
        Dim Wzorzec As CWzorzecDokKsef = Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaWzorcaDokKsef = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim Pozycja As CPozycjaWzorcaDokKsef = e.Item
                If Pozycja.Index >= 0 Then
                    Wzorzec.Pozycje.Item(Pozycja.Index) = Pozycja
                Else
                    Wzorzec.Pozycje.Add(Pozycja)
                End If
                FillListVPozycje(Pozycja.Index)

        End Select
    End Sub

    ''' <summary>
    ''' Clearing the picker fields detaches their handlers, so a picker left open no longer writes
    ''' into this closed form.
    ''' </summary>
    Private Sub FrmWzorzecDokKsef_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKontNrKonta2XX = Nothing
        fPlanKontNrKonta4XX = Nothing
    End Sub

    ''' <summary>
    ''' On OK the chosen account must start with "2" and be a SlownikowePozycja. If it fails either
    ''' check, a message is shown and the text boxes are left unchanged. A valid choice also copies
    ''' the NIP from its dictionary entry. Any other event clears the field.
    ''' </summary>
    Private Sub fPlanKontNrKonta2XX_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKonta2XX.PVFormEvent

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim Obj As CKonto = e.Item
                If Obj.NrKonta.Substring(0, 1) <> "2" Then
                    MsgBox("Wybrane konto nie jest kontem zespołu 2!", 48, "Wybór konta")
                    Exit Sub
                End If
                If Not Obj.SlownikowePozycja Then
                    MsgBox("Wybrane konto nie jest kontem kontrahenta!", 48, "Wybór konta")
                    Exit Sub
                End If
                TxtNip.Text = Obj.PozycjaSlownika.Nip
                TxtNrKonta2XX.Text = Obj.NrKonta

                FillNazwy()
                PVKlawisze()

            Case Else
                fPlanKontNrKonta2XX = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' On OK only an account with Analityczne set is accepted. Any other event clears the field.
    ''' </summary>
    Private Sub fPlanKontNrKonta4XX_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKonta4XX.PVFormEvent

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim Obj As CKonto = e.Item
                If Obj.Analityczne = False Then
                    MsgBox("Wybrane konto nie jest kontem analitycznym najniższego poziomu!", 48, "Wybór konta")
                    Exit Sub
                End If
                TxtNrKonta4XX.Text = Obj.NrKonta
                FillNazwy()
                PVKlawisze()

            Case Else
                fPlanKontNrKonta4XX = Nothing
        End Select
    End Sub

End Class
