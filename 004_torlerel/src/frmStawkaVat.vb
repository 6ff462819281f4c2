''' <summary>
''' Edit form for one VAT rate item (CStawkaVat), built on the frmBaseDbItem hooks. PVFillForm
''' copies the item into the controls, PVFillObject writes the name, PTU type, rate and KSeF symbol
''' back, and PVValidateForm with PVKlawisze decides whether OK and Save are enabled. The three VAT
''' accounts are not written back by PVFillObject. Instead they are set on the item straight away
''' when the chart-of-accounts window from ObjApp.FrmPlanKont raises an OK event. Each account
''' button puts that window into its own WithEvents field and clears the other two, so the OK event
''' reaches the handler of the button pressed last.
''' </summary>
Public NotInheritable Class frmStawkaVat
    Inherits torlerel.frmBaseDbItem


    ''' <summary>
    ''' Each field holds the chart window only while its account slot is being picked. Because they
    ''' are WithEvents, setting one to Nothing detaches its PVFormEvent handler.
    ''' </summary>
    Private WithEvents fPlanKontVatNalezny As frmPlanKont
    Private WithEvents fPlanKontVatNaliczony As frmPlanKont
    Private WithEvents fPlanKontVatNaleznyTerminPlatnosci As frmPlanKont

    Protected Overrides Sub PVFillForm()

        Dim lObjStawka As CStawkaVat

        lObjStawka = CType(Item, CStawkaVat)

        Text = lObjStawka.FriendName

        TxtNazwa.Text = lObjStawka.Nazwa

        ' FillCboTypPtu receives both the combo and the item's current TypPtu.
        lObjStawka.FillCboTypPtu(CboTypPtu, lObjStawka.TypPtu)

        ' "0.00" gives two decimals, so a rate of 8 shows as "8.00".
        TxtStawka.Text = Format(lObjStawka.Stawka, "0.00")

        TxtSymbolKsef.Text = lObjStawka.SymbolKsef

        ' Each account label goes through FillTxtVat, so an unset account shows as a blank label.
        FillTxtVat(TxtKontoVatNalezny, lObjStawka.KontoVatNalezny)

        FillTxtVat(TxtKontoVatNaliczony, lObjStawka.KontoVatNaliczony)

        FillTxtVat(TxtVatTerminPlatnosci, lObjStawka.KontoVatNaleznyTerPlat)

    End Sub

    ''' <summary>
    ''' Writes "NrKonta - Nazwa" into the label, or clears it when no account is given. For example,
    ''' number 221 with name Rozrachunki gives "221 - Rozrachunki".
    ''' </summary>
    Private Sub FillTxtVat(ByVal lObjControl As System.Windows.Forms.Label, _
                            ByVal lObjKonto As CKonto)

        If Not IsNothing(lObjKonto) Then
            lObjControl.Text = lObjKonto.NrKonta & " - " & lObjKonto.Nazwa
        Else
            lObjControl.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' The accounts are not copied here because the chart event handlers have already stored them
    ''' on the item.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lObjStawka As CStawkaVat

        lObjStawka = CType(Item, CStawkaVat)

        lObjStawka.Nazwa = TxtNazwa.Text
        ' Combo entries are CListItem objects whose Id is cast to eTypPtu, so this line expects an
        ' entry to be selected.
        lObjStawka.TypPtu = CType(CType(CboTypPtu.SelectedItem, CListItem).Id, CStawkaVat.eTypPtu)
        lObjStawka.Stawka = PVToDecimal(TxtStawka.Text, 2)
        lObjStawka.SymbolKsef = TxtSymbolKsef.Text

    End Sub


    ''' <summary>
    ''' Recomputes which controls are enabled. CboTypPtu_SelectedIndexChanged calls it after each
    ''' type change.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lBCheck As Boolean

        ' Validation runs first so that OK and Save follow its result below.
        lBCheck = PVValidateForm().BResult
        ' The three account pickers are disabled when the ledger type is Pozaksiegowa.
        BtKontoVatNalezny.Enabled = Not (ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa)
        BtKontoVatNaliczony.Enabled = Not (ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa)
        BtVatTerminPlatnosci.Enabled = Not (ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa)

        If Not IsNothing(CboTypPtu.SelectedItem) Then
            ' The rate box is editable only when the selected type's Id equals 2, and is disabled
            ' when nothing is selected.
            TxtStawka.Enabled = (CType(CboTypPtu.SelectedItem, CListItem).Id = 2)
        Else
            TxtStawka.Enabled = False
        End If

        BtOk.Enabled = lBCheck
        BtSave.Enabled = lBCheck

    End Sub

    ''' <summary>
    ''' Fails when the trimmed name is empty, so "   " counts as blank, or when the rate text is not
    ''' a decimal.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lBCheck As Boolean

        lBCheck = True

        If Trim(TxtNazwa.Text) = "" Then lBCheck = False
        If PVIsDecimal(TxtStawka.Text) = False Then lBCheck = False

        Return New CRet(lBCheck)

    End Function

    ''' <summary>
    ''' Dispatches button tags. SYMBOLKSEF opens a picker, KSEFAPP does nothing and returns an empty
    ''' CRet, and any other tag goes to the base class.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Select Case lStrTag
            Case "SYMBOLKSEF"

                Dim lColStawki As System.Collections.Specialized.NameValueCollection

                lColStawki = CResources.Fa3_StawkiPodatku()

                If Not IsNothing(lColStawki) Then

                    ' An empty key labelled "Brak" is added to the list so the user can clear the
                    ' symbol.
                    lColStawki.Add("", "Brak")

                    Dim lFrmLista As New FrmNameValueList

                    ' Preselects the current symbol before the collection is handed over.
                    lFrmLista.PVSetItem(TxtSymbolKsef.Text)
                    lFrmLista.PVSetCollection(lColStawki)

                    If lFrmLista.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        ' Only the listed symbols are accepted. Any other choice shows a message
                        ' and leaves the text box unchanged.
                        Select Case CStr(lFrmLista.Item)
                            Case "23", "22", "8", "7", "5", "0 KR", "0 WDT", "0 EX", "zw", ""
                                TxtSymbolKsef.Text = CStr(lFrmLista.Item)
                            Case Else
                                MsgBox("Wybrana wartość jest nieprawidłowa.", MsgBoxStyle.Information, "Symbol Ksef")
                        End Select
                    End If

                    ' The dialog is closed and disposed whether or not OK was pressed.
                    lFrmLista.Close()
                    lFrmLista.Dispose()

                End If

            Case "KSEFAPP"

            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return New CRet()

    End Function

    ''' <summary>
    ''' If the window is already assigned, it is just shown again. Otherwise the other two fields
    ''' are cleared first, so only this slot's handler receives the chart's events.
    ''' </summary>
    Private Sub BtKontoVatNalezny_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles BtKontoVatNalezny.Click

        If IsNothing(fPlanKontVatNalezny) = True Then
            fPlanKontVatNaleznyTerminPlatnosci = Nothing
            fPlanKontVatNaliczony = Nothing
            fPlanKontVatNalezny = ObjApp.FrmPlanKont
            fPlanKontVatNalezny.Show()
            fPlanKontVatNalezny.PVSetFocus()
        Else
            fPlanKontVatNalezny.Show()
            fPlanKontVatNalezny.PVSetFocus()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the payment-term account slot.
    ''' </summary>
    Private Sub BtVatTerminPlatnosci_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
                                           Handles BtVatTerminPlatnosci.Click

        If IsNothing(fPlanKontVatNaleznyTerminPlatnosci) = True Then
            fPlanKontVatNalezny = Nothing
            fPlanKontVatNaliczony = Nothing
            fPlanKontVatNaleznyTerminPlatnosci = ObjApp.FrmPlanKont
            fPlanKontVatNaleznyTerminPlatnosci.Show()
            fPlanKontVatNaleznyTerminPlatnosci.PVSetFocus()
        Else
            fPlanKontVatNaleznyTerminPlatnosci.Show()
            fPlanKontVatNaleznyTerminPlatnosci.PVSetFocus()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the input-VAT account slot.
    ''' </summary>
    Private Sub BtKontoVatNaliczony_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles BtKontoVatNaliczony.Click

        If IsNothing(fPlanKontVatNaliczony) = True Then
            fPlanKontVatNalezny = Nothing
            fPlanKontVatNaleznyTerminPlatnosci = Nothing
            fPlanKontVatNaliczony = ObjApp.FrmPlanKont
            fPlanKontVatNaliczony.Show()
            fPlanKontVatNaliczony.PVSetFocus()
        Else
            fPlanKontVatNaliczony.Show()
            fPlanKontVatNaliczony.PVSetFocus()
        End If

    End Sub

    ''' <summary>
    ''' Clearing all three fields detaches the handlers, so the chart window can no longer write
    ''' into this form's item.
    ''' </summary>
    Private Sub frmStawkaVat_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKontVatNalezny = Nothing
        fPlanKontVatNaliczony = Nothing
        fPlanKontVatNaleznyTerminPlatnosci = Nothing
    End Sub

    ''' <summary>
    ''' A CLOSE event clears the field, so the next button click fetches the window again. An OK
    ''' event continues, and every other event is ignored.
    ''' </summary>
    Private Sub fPlanKontVatNalezny_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) _
                                                Handles fPlanKontVatNalezny.PVFormEvent

        Dim lObjStawka As CStawkaVat
        Dim lObjKonto As CKonto

        lObjStawka = CType(Item, CStawkaVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontVatNalezny = Nothing
                Exit Sub
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

            Case Else
                Exit Sub
        End Select

        lObjKonto = CType(e.Item, CKonto)

        ' Only analytic accounts are accepted. Any other choice beeps and leaves the slot
        ' unchanged.
        If lObjKonto.Analityczne = True Then
            ' The stored account is built from the picked account's Id and IdPozycjiSlownika, and
            ' the label is then refreshed from that stored object.
            lObjStawka.KontoVatNalezny = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
            FillTxtVat(TxtKontoVatNalezny, lObjStawka.KontoVatNalezny)
        Else
            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the handler above, but it fills KontoVatNaliczony.
    ''' </summary>
    Private Sub fPlanKontVatNaliczony_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) _
                                                  Handles fPlanKontVatNaliczony.PVFormEvent

        Dim lObjStawka As CStawkaVat
        Dim lObjKonto As CKonto

        lObjStawka = CType(Item, CStawkaVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontVatNaliczony = Nothing
                Exit Sub
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

            Case Else
                Exit Sub
        End Select

        lObjKonto = CType(e.Item, CKonto)

        If lObjKonto.Analityczne = True Then
            lObjStawka.KontoVatNaliczony = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
            FillTxtVat(TxtKontoVatNaliczony, lObjStawka.KontoVatNaliczony)
        Else
            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the handler above, but it fills KontoVatNaleznyTerPlat.
    ''' </summary>
    Private Sub fPlanKontVatNaleznyTerminPlatnosci_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) _
                                                               Handles fPlanKontVatNaleznyTerminPlatnosci.PVFormEvent

        Dim lObjStawka As CStawkaVat
        Dim lObjKonto As CKonto

        lObjStawka = CType(Item, CStawkaVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontVatNaleznyTerminPlatnosci = Nothing
                Exit Sub
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

            Case Else
                Exit Sub
        End Select

        lObjKonto = CType(e.Item, CKonto)

        If lObjKonto.Analityczne = True Then
            lObjStawka.KontoVatNaleznyTerPlat = New CKonto(lObjKonto.Id, lObjKonto.IdPozycjiSlownika)
            FillTxtVat(TxtVatTerminPlatnosci, lObjStawka.KontoVatNaleznyTerPlat)
        Else
            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Any type other than Opodatkowane resets the rate text to a formatted zero. PVKlawisze then
    ''' updates the enabled state of the rate box and the buttons.
    ''' </summary>
    Private Sub CboTypPtu_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles CboTypPtu.SelectedIndexChanged

        Dim lESTypPtu As CStawkaVat.eTypPtu

        lESTypPtu = CType(CType(CboTypPtu.SelectedItem, CListItem).Id, CStawkaVat.eTypPtu)

        Select Case lESTypPtu
            Case CStawkaVat.eTypPtu.Opodatkowane

            Case Else
                TxtStawka.Text = Format(0, "### ### ##0.00")
        End Select

        PVKlawisze()

    End Sub

End Class
