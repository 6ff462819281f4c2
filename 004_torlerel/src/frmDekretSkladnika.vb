''' <summary>
''' Edits the accounts used to post one component (a CDekretSkladnika held in Item): a required
''' debit (WN) account for the gross amount, a required credit (MA) account for the net amount, and
''' an optional credit account that replaces the default VAT account. PVFillForm copies the three
''' accounts into private fields, the picker event handlers replace them, and PVFillObject writes
''' them back to Item. One account-plan form from ObjApp serves all three slots; a button click
''' binds it to a single WithEvents field so its OK event updates only that slot. After each change,
''' PVKlawisze reruns PVValidateForm to enable or disable OK and Save.
''' </summary>
Public NotInheritable Class frmDekretSkladnika
    Inherits frmBaseItem


    ''' <summary>
    ''' At most one of these three fields is non-Nothing at a time: each button click sets its own
    ''' field and clears the other two, and setting a WithEvents field to Nothing detaches its
    ''' handler.
    ''' </summary>
    Private WithEvents fPlanKontWn As frmPlanKont
    Private WithEvents fPlanKontMaNetto As frmPlanKont
    Private WithEvents fPlanKontMaVat As frmPlanKont

    ''' <summary>
    ''' Working copies of the accounts. Nothing means no account is chosen; only the VAT slot may
    ''' stay Nothing and still pass validation.
    ''' </summary>
    Private mvarKontoWn As CKonto
    Private mvarKontoMaVat As CKonto
    Private mvarKontoMaNetto As CKonto

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item

        ' The label explains the default posting: gross to the WN account, net to the MA account,
        ' VAT to the VAT-rate account unless it is overridden below.
        LblInfo.Text = "Domyślny sposób księgowania składnika jest następujący: " & vbNewLine &
                        "Kwota brutto: WN, konto wybrane w polu ""Konto WN (brutto)""" & vbNewLine &
                        "Kwota netto: MA, konto wybrane w polu ""Konto MA (netto)""" & vbNewLine &
                        "Kwota vat: MA, konto stawki vat" & vbNewLine &
                        vbNewLine &
                        "Jeżeli chcesz zmienić konto dla kwoty: vat," & vbNewLine &
                        "zaznacz odpowiednie pole poniżej i wybierz konto."

        mvarKontoWn = lObjDekretSkladnika.KontoWn
        mvarKontoMaVat = lObjDekretSkladnika.KontoMaVat
        mvarKontoMaNetto = lObjDekretSkladnika.KontoMaNetto

        TxtNazwa.Text = lObjDekretSkladnika.Skladnik.Nazwa
        ' The VAT checkbox starts ticked only when the decree already has its own VAT account.
        ChkKontoMaVat.Checked = Not IsNothing(mvarKontoMaVat)

        FillTxtKontoWn(TxtKontoWn, mvarKontoWn)
        FillTxtKontoMa(TxtKontoMaNetto, mvarKontoMaNetto)
        FillTxtKontoMa(TxtKontoMaVat, mvarKontoMaVat)
    End Sub

    ''' <summary>
    ''' Shows "number  - name", or an empty label for Nothing. FillTxtKontoWn produces the same
    ''' output.
    ''' </summary>
    Private Sub FillTxtKontoMa(ByVal lObjTextBox As System.Windows.Forms.Label, ByVal lObjKonto As CKonto)

        If Not IsNothing(lObjKonto) Then
            lObjTextBox.Text = lObjKonto.NrKonta & "  - " & lObjKonto.Nazwa
        Else
            lObjTextBox.Text = ""
        End If
    End Sub

    Private Sub FillTxtKontoWn(ByVal lObjTextBox As System.Windows.Forms.Label, ByVal lObjKonto As CKonto)
        If IsNothing(lObjKonto) Then
            lObjTextBox.Text = ""
        Else
            lObjTextBox.Text = lObjKonto.NrKonta & "  - " & lObjKonto.Nazwa
        End If
    End Sub

    ''' <summary>
    ''' Copies all three fields back, including a VAT account of Nothing when the checkbox was
    ''' cleared.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item
        lObjDekretSkladnika.KontoWn = mvarKontoWn
        lObjDekretSkladnika.KontoMaVat = mvarKontoMaVat
        lObjDekretSkladnika.KontoMaNetto = mvarKontoMaNetto
    End Sub

    ''' <summary>
    ''' Validation reruns on every call, so each pick or checkbox change updates the OK and Save
    ''' buttons at once.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBResult As Boolean
        lBResult = PVValidateForm.BResult

        TxtKontoMaVat.Enabled = ChkKontoMaVat.Checked
        BtKontoMaVat.Enabled = ChkKontoMaVat.Checked

        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult
    End Sub

    ''' <summary>
    ''' Both WN and net MA must be set. An ordinary account must be analytic, and a dictionary
    ''' account must belong to the building's dictionary. For example, a net account from dictionary
    ''' Id 5 fails when the building's dictionary is Id 7.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item

        Dim lBResult As Boolean = True

        If IsNothing(mvarKontoWn) Then
            lBResult = False
        Else
            If (mvarKontoWn.TypKonta = CBaseKonto.eTypKonta.Zwykle) And (Not mvarKontoWn.Analityczne) Then
                lBResult = False
            End If
            If (mvarKontoWn.TypKonta = CBaseKonto.eTypKonta.Slownikowe) Then
                ' This requires Item.Parent to be a CBudynek, because the cast is made to read the
                ' building's dictionary.
                If Not mvarKontoWn.Slownik.Id = CType(lObjDekretSkladnika.Parent, CBudynek).Slownik.Id Then
                    lBResult = False
                End If
            End If
        End If

        If IsNothing(mvarKontoMaNetto) Then
            lBResult = False
        Else
            If (mvarKontoMaNetto.TypKonta = CBaseKonto.eTypKonta.Zwykle) And (Not mvarKontoMaNetto.Analityczne) Then
                lBResult = False
            End If
            If (mvarKontoMaNetto.TypKonta = CBaseKonto.eTypKonta.Slownikowe) Then
                If Not mvarKontoMaNetto.Slownik.Id = CType(lObjDekretSkladnika.Parent, CBudynek).Slownik.Id Then
                    lBResult = False
                End If
            End If
        End If

        ' The VAT override is optional, but if it is set it must be analytic, whatever its type.
        If Not IsNothing(mvarKontoMaVat) Then
            If Not mvarKontoMaVat.Analityczne Then
                lBResult = False
            End If
        End If

        PVValidateForm = New CRet(lBResult)
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Select Case lStrTag
            Case "BTKONTOWN"
                ' A repeated click while this slot is already picking does nothing, so the form is
                ' not shown again.
                If IsNothing(fPlanKontWn) Then
                    fPlanKontMaNetto = Nothing
                    fPlanKontMaVat = Nothing
                    ' All three slots receive the same ObjApp.FrmPlanKont instance. Clearing the
                    ' other fields first stops a later OK from filling the wrong slot.
                    fPlanKontWn = ObjApp.FrmPlanKont
                    fPlanKontWn.Show()
                    fPlanKontWn.PVSetFocus()
                End If
            Case "BTKONTOMANETTO"
                If IsNothing(fPlanKontMaNetto) Then
                    fPlanKontWn = Nothing
                    fPlanKontMaVat = Nothing
                    fPlanKontMaNetto = ObjApp.FrmPlanKont
                    fPlanKontMaNetto.Show()
                    fPlanKontMaNetto.PVSetFocus()
                End If
            Case "BTKONTOMAVAT"
                If IsNothing(fPlanKontMaVat) Then
                    fPlanKontWn = Nothing
                    fPlanKontMaNetto = Nothing
                    fPlanKontMaVat = ObjApp.FrmPlanKont
                    fPlanKontMaVat.Show()
                    fPlanKontMaVat.PVSetFocus()
                End If

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Protected Overrides Sub PVOnChkBoxChanged(sender As Object, e As System.EventArgs)
        ' Unticking discards the VAT override and blanks its label, so PVFillObject stores
        ' Nothing. Ticking sets no account until one is picked.
        If Not ChkKontoMaVat.Checked Then
            mvarKontoMaVat = Nothing
            FillTxtKontoMa(TxtKontoMaVat, mvarKontoMaVat)
        End If
        PVKlawisze()
    End Sub

    Private Sub frmDekretSkladnika_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKontWn = Nothing
        fPlanKontMaNetto = Nothing
        fPlanKontMaVat = Nothing
    End Sub

    Private Sub fPlanKontWn_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontWn.PVFormEvent
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' The picker closed, so this slot stops listening. The next click on the button
                ' opens it again.
                fPlanKontWn = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto
                lObjKonto = e.Item

                ' Accepted types are a dictionary item, an ordinary account, or a dictionary
                ' account whose dictionary is an owners dictionary and matches the building's.
                ' AndAlso ensures Slownik is read only for dictionary accounts. Whether an
                ' ordinary account is analytic is not checked here, so a non-analytic choice is
                ' stored, but PVValidateForm keeps OK disabled.
                If (lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika) Or (lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Or
                   ((lObjKonto.TypKonta = CBaseKonto.eTypKonta.Slownikowe) AndAlso (lObjKonto.Slownik.Typ = CSlownik.eTypSlownika.Wlasciciele) AndAlso (lObjKonto.Slownik.Id = CType(lObjDekretSkladnika.Parent, CBudynek).Slownik.Id)) Then

                    ' Accounts that need a posting-feature group are rejected, because this decree
                    ' does not supply one.
                    If IsNothing(lObjKonto.GrupaCechyZapisu) Then
                        If (lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika) Or (lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Then
                            ' This is only a warning about possibly missing bank account numbers
                            ' on printouts; the account is still accepted.
                            MsgBox("Wybrano konto inne niż słownikowe." & " Może to spowodować brak numeru rachunku bankowego na wydrukach dokumentów.", MsgBoxStyle.OkOnly, "Wybór konta")
                        End If
                        ' Stores a new CKonto built from the chosen account's Id and
                        ' dictionary-item Id rather than the event's object.
                        mvarKontoWn = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
                        FillTxtKontoWn(Me.TxtKontoWn, mvarKontoWn)
                    Else
                        MsgBox("Wybrane konto nie jest prawidłowym kontem. Wymaga podania cechy zapisu księgowego.", MsgBoxStyle.OkOnly, "Wybór konta")
                    End If
                Else
                    MsgBox("Wybrane konto nie jest prawidłowym kontem.", MsgBoxStyle.OkOnly, "Wybór konta")
                End If
                ' Runs whether the pick was accepted or rejected, so the buttons match the current
                ' state.
                PVKlawisze()
        End Select
    End Sub


    Private Sub fPlanKontMaNetto_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontMaNetto.PVFormEvent
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontMaNetto = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto
                lObjKonto = e.Item
                ' Uses the same type filter as the WN slot but shows no warning for non-dictionary
                ' accounts.
                If (lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika) Or (lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Or
                    ((lObjKonto.TypKonta = CBaseKonto.eTypKonta.Slownikowe) AndAlso (lObjKonto.Slownik.Typ = CSlownik.eTypSlownika.Wlasciciele) AndAlso (lObjKonto.Slownik.Id = CType(lObjDekretSkladnika.Parent, CBudynek).Slownik.Id)) Then
                    If IsNothing(lObjKonto.GrupaCechyZapisu) Then
                        mvarKontoMaNetto = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
                        FillTxtKontoMa(TxtKontoMaNetto, mvarKontoMaNetto)
                    Else
                        MsgBox("Wybrane konto nie jest prawidłowym kontem. Wymaga podania cechy zapisu księgowego.", MsgBoxStyle.OkOnly, "Wybór konta")
                    End If
                Else
                    MsgBox("Wybrane konto nie jest kontem analitycznym.", MsgBoxStyle.OkOnly, "Wybór konta")
                End If
                PVKlawisze()
        End Select

    End Sub

    Private Sub fPlanKontMaVat_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontMaVat.PVFormEvent
        Dim lObjDekretSkladnika As CDekretSkladnika
        lObjDekretSkladnika = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontMaVat = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto
                lObjKonto = e.Item
                ' The VAT override accepts any analytic account, matching the only check
                ' PVValidateForm applies to it.
                If lObjKonto.Analityczne Then
                    If IsNothing(lObjKonto.GrupaCechyZapisu) Then
                        mvarKontoMaVat = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
                        FillTxtKontoMa(TxtKontoMaVat, mvarKontoMaVat)
                    Else
                        MsgBox("Wybrane konto nie jest prawidłowym kontem. Wymaga podania cechy zapisu księgowego.", MsgBoxStyle.OkOnly, "Wybór konta")
                    End If
                Else
                    MsgBox("Wybrane konto nie jest kontem analitycznym.", MsgBoxStyle.OkOnly, "Wybór konta")
                End If
                PVKlawisze()
        End Select
    End Sub
End Class
