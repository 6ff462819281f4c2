''' <summary>
''' Edits one report line item (CPozycjaRaportuKs): PVFillForm copies its fields into the controls,
''' PVFillObject writes them back, and PVValidateForm gates saving. The item's account amounts
''' (Kwoty) and document registers (Rejestry) are edited directly on its collections by the
''' PVFormEvent handlers of child forms, which are held in WithEvents fields. Each toolbar tag opens
''' at most one such form; its handler adds entries on OK and clears the field on close so the form
''' can be opened again. FillListV and FillListVRejestry rebuild the lists from the collections and
''' then call PVKlawisze, which re-enables controls from the summation type, child count and
''' validation result.
''' </summary>
Public NotInheritable Class frmPozycjaRaportuKs
    Inherits frmBaseItem

#Region " Declarations "
    ''' <summary>
    ''' The three chart-of-accounts fields serve three ways of adding amounts (one account, all
    ''' subaccounts, subaccounts by number). PVButtonClick sets only one at a time and clears the
    ''' other two, so only one of their PVFormEvent handlers is attached.
    ''' </summary>
    Private WithEvents fPlanKontKonto As frmPlanKont
    Private WithEvents fPlanKontKonta As frmPlanKont
    ''' <summary>
    ''' Non-Nothing while an amount is being edited; the OPEN tag checks it to prevent a second
    ''' editor, and its CLOSE event resets it.
    ''' </summary>
    Private WithEvents fKwotaRaportu As frmKwotaRaportuKs
    Private WithEvents fPlanKontSubKontaNr As frmPlanKont
    Private WithEvents fPlanKontChk As frmPlanKontChk
    Private WithEvents fRejestryDokumentow As frmRejestryDokumentow

#End Region

    Protected Overrides Sub PVFillForm()
        Dim loItem As CPozycjaRaportuKs = Item

        TxtSymbol.Text = loItem.Symbol
        TxtNazwa.Text = loItem.Nazwa
        ' Shown with four decimals, so a multiplier of 1.5 appears as 1.5000 in the culture's
        ' notation.
        TxtMnoznik.Text = Format(loItem.Mnoznik, "0.0000")
        ' Fills the combo with the summation types and selects the item's current one;
        ' PVFillObject, PVKlawisze and PVValidateForm later read its selected CListItem Id.
        loItem.FillCboTypSumowania(CboTypSumowania, loItem.TypSumowania)
        ChkNewPage.Checked = (loItem.NewPage = CApp.YesNo.Yes)
        ChkUkryj.Checked = (loItem.Ukryj = CApp.YesNo.Yes)

        loItem.FillCboSymboleFormuly(CboSymboleFormuly)
        loItem.FillCboFormatKwoty(CboFormatKwoty)
        CboFormatKwoty.Text = loItem.FormatKwoty
        TxtFormula.Text = loItem.Formula
        ChkNewSection.Checked = (loItem.NewSection = CApp.YesNo.Yes)

        ' Colours are stored as separate R, G, B components and rebuilt here; the FORECOLOR and
        ' BACKCOLOR tags update both the item and this preview.
        TxtNazwa.ForeColor = System.Drawing.Color.FromArgb(loItem.ForeColorR, loItem.ForeColorG, loItem.ForeColorB)
        TxtNazwa.BackColor = System.Drawing.Color.FromArgb(loItem.BackColorR, loItem.BackColorG, loItem.BackColorB)

        ' Only a plain-text preview of at most 100 characters is shown; the full RTF text is
        ' edited through the OPENOPISDOD tag.
        TxtOpisDod.Text = Strings.Left(Trim(loItem.OpisDodAsNormalText), 100)

        FillListV()

        RbRejestryAll.Checked = (loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.All)
        RbRejestryInclude.Checked = (loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.Include)
        RbRejestryExclude.Checked = (loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.Exclude)

        ' FillListV already called PVKlawisze, but before the radio buttons were set; this second
        ' refresh runs after them, so the register buttons match the stored SumRejestry.
        FillListVRejestry()

    End Sub

    ''' <summary>
    ''' Kwoty and Rejestry are not written here because the event handlers already change the item's
    ''' collections directly.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim loItem As CPozycjaRaportuKs = Item
        Dim loFormula As New CFormulaTools

        ' The symbol is stored trimmed and upper-cased, e.g. " ab1 " becomes "AB1".
        loItem.Symbol = Trim(UCase(TxtSymbol.Text))

        loItem.Nazwa = TxtNazwa.Text
        loItem.Mnoznik = PVToDecimal(TxtMnoznik.Text, 4)
        ' Requires an item to be selected in CboTypSumowania, since its CListItem Id is cast to
        ' the enum.
        loItem.TypSumowania = CType(CType(CboTypSumowania.SelectedItem, CListItem).Id, CBasePozycjaRaportu.eTypSumowania)
        loItem.NewPage = IIf(ChkNewPage.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        loItem.Ukryj = IIf(ChkUkryj.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

        ' The formula is stored as returned by FormulaAddSpaces, not as typed.
        loItem.Formula = loFormula.FormulaAddSpaces(TxtFormula.Text)
        loItem.FormatKwoty = CboFormatKwoty.Text
        loItem.NewSection = IIf(ChkNewSection.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

        ' If no radio button is checked, SumRejestry keeps its previous value.
        If RbRejestryAll.Checked Then loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.All
        If RbRejestryInclude.Checked Then loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.Include
        If RbRejestryExclude.Checked Then loItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.Exclude

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim loItem As CPozycjaRaportuKs = Item
        Dim lbResult As Boolean = PVValidateForm.BResult
        Dim lTypSumowania As CBasePozycjaRaportu.eTypSumowania

        ' A new section can be set only on items at level 1.
        ChkNewSection.Enabled = (loItem.Poziom = 1)

        lTypSumowania = CType(CType(CboTypSumowania.SelectedItem, CListItem).Id, CBasePozycjaRaportu.eTypSumowania)

        ' Amounts can be edited only on items without child positions whose type is not Formula.
        ' When the type is Formula and amounts exist, the delete button is disabled and validation
        ' fails, so the user must switch type back to remove them.
        PnlFill.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)

        TBarBtNewKonta.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)
        TBarBtNewKonto.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)
        TBarBtNewSubKontaNr.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)
        TBarBtOpen.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula) And (ListV.SelectedItems.Count = 1)
        TBarBtDelete.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula) And (ListV.SelectedItems.Count = 1)

        ' The formula is editable only on a Formula-type item with no child positions and no
        ' amounts.
        TxtFormula.Enabled = (loItem.Pozycje.Count = 0) And (loItem.Kwoty.Count = 0) And (lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)
        CboSymboleFormuly.Enabled = (loItem.Pozycje.Count = 0) And (loItem.Kwoty.Count = 0) And (lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula)

        ' Adding registers makes sense only when they are included or excluded, not when all
        ' registers are summed.
        TBarRejestryNew.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula) And (RbRejestryInclude.Checked Or RbRejestryExclude.Checked)
        TBarRejestryDelete.Enabled = (loItem.Pozycje.Count = 0) And (Not lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula) And (ListVRejestry.SelectedItems.Count = 1)

        BtOk.Enabled = lbResult
        BtSave.Enabled = lbResult

    End Sub

    ''' <summary>
    ''' Every check only clears the flag, so any failure makes the result False; no message tells
    ''' the user which field failed.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lbResult As Boolean = True
        Dim lTypSumowania As CBasePozycjaRaportu.eTypSumowania

        If Trim(TxtNazwa.Text) = "" Then lbResult = False

        lTypSumowania = CType(CType(CboTypSumowania.SelectedItem, CListItem).Id, CBasePozycjaRaportu.eTypSumowania)

        If lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
            If Trim(TxtFormula.Text) = "" Then lbResult = False
        End If

        If Not IsNumeric(TxtMnoznik.Text) Then lbResult = False

        If lTypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
            ' A Formula item may not also carry account amounts.
            If ListV.Items.Count > 0 Then lbResult = False
        End If

        ' Include or Exclude requires at least one register in the list.
        If (RbRejestryInclude.Checked Or RbRejestryExclude.Checked) And (Not ListVRejestry.Items.Count > 0) Then lbResult = False

        ' Only the three literal formats are accepted; for example "0.000" or "#,##0.00" fails.
        If Not (CboFormatKwoty.Text = "0.00" Or CboFormatKwoty.Text = "0.0" Or CboFormatKwoty.Text = "0") Then lbResult = False

        Return New CRet(lbResult)

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim loItem As CPozycjaRaportuKs = Item
        Dim loKwotaRaportu As CKwotaRaportuKs
        Dim loRejestrPozycjiRaportu As CRejestrPozycjiRaportuKs

        Select Case lStrTag

            Case "NEWKONTO"
                ' The guard stops a second picker from opening while this one is still attached.
                If IsNothing(fPlanKontKonto) Then
                    fPlanKontKonta = Nothing
                    fPlanKontSubKontaNr = Nothing
                    fPlanKontKonto = ObjApp.FrmPlanKont
                    fPlanKontKonto.Show()
                    fPlanKontKonto.PVSetFocus()
                End If
            Case "NEWKONTA"
                If IsNothing(fPlanKontKonta) Then
                    fPlanKontKonto = Nothing
                    fPlanKontSubKontaNr = Nothing
                    fPlanKontKonta = ObjApp.FrmPlanKont
                    fPlanKontKonta.Show()
                    fPlanKontKonta.PVSetFocus()
                End If

            Case "NEWSUBKONTANR"
                If IsNothing(fPlanKontSubKontaNr) Then
                    fPlanKontKonto = Nothing
                    fPlanKontKonta = Nothing
                    fPlanKontSubKontaNr = ObjApp.FrmPlanKont
                    fPlanKontSubKontaNr.Show()
                    fPlanKontSubKontaNr.PVSetFocus()
                End If

            ' Passes the item's Kwoty collection itself to the checklist form as its Item.
            Case "KONTACHK"
                If IsNothing(fPlanKontChk) Then
                    fPlanKontChk = New frmPlanKontChk
                    fPlanKontChk.Item = loItem.Kwoty
                    fPlanKontChk.Show()
                    fPlanKontChk.PVSetFocus("DEFAULT")
                End If

            Case "OPEN"
                If IsNothing(fKwotaRaportu) Then
                    If ListV.SelectedItems.Count = 1 Then
                        ' The ListView row index is used as the index into Kwoty, which holds
                        ' because FillListV adds rows in collection order.
                        loKwotaRaportu = loItem.Kwoty(ListV.SelectedItems(0).Index)
                        fKwotaRaportu = New frmKwotaRaportuKs
                        fKwotaRaportu.Item = loKwotaRaportu
                        fKwotaRaportu.Show()
                        fKwotaRaportu.PVSetFocus("DEFAULT")
                    End If
                End If

            Case "DELETE"
                If ListV.SelectedItems.Count = 1 Then
                    loKwotaRaportu = loItem.Kwoty(ListV.SelectedItems(0).Index)
                    loItem.Kwoty.Remove(loKwotaRaportu)
                    FillListV()
                End If

            Case "OPENOPISDOD"
                ' The RTF editor is modal, and the item changes only when it returns OK; the
                ' preview uses the same 100-character rule as PVFillForm.
                Dim lfText As New FrmRtfText
                Dim loRtfItem As New CRtfText(loItem.OpisDod, 16.5)

                lfText.PVSetItem(loRtfItem)
                If lfText.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    loItem.OpisDod = loRtfItem.RtfValue
                    TxtOpisDod.Text = Strings.Left(Trim(loItem.OpisDodAsNormalText), 100)
                End If
                lfText.Close()
                lfText.Dispose()

            Case "FORECOLOR"
                Dim loColorDialog As New ColorDialog
                loColorDialog.Color = loItem.ForeColor
                loColorDialog.AnyColor = True

                ' An empty array is passed to UsedForeColors with the tree root and the limit 10,
                ' then used as the dialog's custom colours, so colours already used in the report
                ' are offered.
                Dim laCustomColor(-1) As Integer
                loItem.UsedForeColors(loItem.TopParent, laCustomColor, 10)
                loColorDialog.CustomColors = laCustomColor

                If loColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    loItem.ForeColor = loColorDialog.Color
                    TxtNazwa.ForeColor = loColorDialog.Color
                End If
                loColorDialog.Dispose()

            Case "BACKCOLOR"
                Dim loColorDialog As New ColorDialog
                loColorDialog.Color = loItem.BackColor
                loColorDialog.AnyColor = True

                ' Same as FORECOLOR, but collects background colours.
                Dim laCustomColor(-1) As Integer
                loItem.UsedBackColors(loItem.TopParent, laCustomColor, 10)
                loColorDialog.CustomColors = laCustomColor

                If loColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    loItem.BackColor = loColorDialog.Color
                    TxtNazwa.BackColor = loColorDialog.Color
                End If
                loColorDialog.Dispose()

            Case "NEWREJESTR"
                If IsNothing(fRejestryDokumentow) Then
                    fRejestryDokumentow = ObjApp.FrmRejestryDokumentow
                    fRejestryDokumentow.Show()
                    fRejestryDokumentow.SetFocus()
                End If

            Case "DELETEREJESTR"
                If ListVRejestry.SelectedItems.Count = 1 Then
                    loRejestrPozycjiRaportu = loItem.Rejestry(ListVRejestry.SelectedItems(0).Index)
                    loItem.Rejestry.Remove(loRejestrPozycjiRaportu)
                    FillListVRejestry()
                End If

            ' Unhandled tags fall through to the base form.
            Case Else
                MyBase.PVButtonClick(lStrTag)

        End Select

    End Sub

    ''' <summary>
    ''' lIndex is matched against each amount's Index to select and scroll to that row; the default
    ''' -1 selects nothing unless an amount reports Index -1.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lIndex As Integer = -1)
        Dim loItem As CPozycjaRaportuKs = Item
        Dim lLVItem As ListViewItem
        Dim loKwotaRaportu As CKwotaRaportuKs

        ListV.SuspendLayout()
        ListV.Items.Clear()
        ListV.SmallImageList = ImgListV

        For Each loKwotaRaportu In loItem.Kwoty

            lLVItem = ListV.Items.Add(loKwotaRaportu.Konto.NrKonta)
            lLVItem.SubItems.Add(loKwotaRaportu.Konto.Nazwa)
            lLVItem.SubItems.Add(loKwotaRaportu.TypKwotyAsString)
            ' Spaces in the format are literal group separators, so 1234567.5 is shown as "1 234
            ' 567.50" with the culture's decimal sign.
            lLVItem.SubItems.Add(Format(loKwotaRaportu.Mnoznik, "### ### ##0.00"))
            ' Tag holds the amount object; OPEN and DELETE look it up by row index instead.
            lLVItem.Tag = loKwotaRaportu

            If loKwotaRaportu.Index = lIndex Then
                lLVItem.EnsureVisible()
                lLVItem.Selected = True
                lLVItem.Focused = True
            End If

        Next

        ListV.ResumeLayout()

        ' Button states depend on the list's count and selection, so they are refreshed after
        ' every rebuild.
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Works like FillListV, for the register list.
    ''' </summary>
    Private Sub FillListVRejestry(Optional ByVal lIndex As Integer = -1)
        Dim loItem As CPozycjaRaportuKs = Item
        Dim lLVItem As ListViewItem
        Dim loRejestrPozycjiRaportu As CRejestrPozycjiRaportuKs

        ListVRejestry.SuspendLayout()
        ListVRejestry.Items.Clear()
        ListVRejestry.SmallImageList = ImgListV

        For Each loRejestrPozycjiRaportu In loItem.Rejestry

            lLVItem = ListVRejestry.Items.Add(loRejestrPozycjiRaportu.RejestrDokumentow.Nazwa)
            lLVItem.Tag = loRejestrPozycjiRaportu

            If loRejestrPozycjiRaportu.Index = lIndex Then
                lLVItem.EnsureVisible()
                lLVItem.Selected = True
                lLVItem.Focused = True
            End If

        Next

        ListVRejestry.ResumeLayout()

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Clearing the fields detaches their event handlers, so a picker still open after this form
    ''' closes no longer adds to the item.
    ''' </summary>
    Private Sub frmPozycjaRaportuKs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKontKonto = Nothing
        fPlanKontKonta = Nothing
        fPlanKontSubKontaNr = Nothing
        fRejestryDokumentow = Nothing
    End Sub

    Private Sub fPlanKontKonto_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontKonto.PVFormEvent
        Dim loItem As CPozycjaRaportuKs = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lKonto As CKonto = e.Item
                Dim lKwotaRaportu As New CKwotaRaportuKs

                lKwotaRaportu.Konto = lKonto

                ' Accounts in groups 4 or 5 are summed as debit turnover, group 7 as credit
                ' turnover; any other group keeps the default TypKwoty of a new CKwotaRaportuKs.
                Select Case lKonto.Zespol
                    Case 4, 5
                        lKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
                    Case 7
                        lKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
                End Select

                loItem.Kwoty.Add(lKwotaRaportu)
                ' Selects and scrolls to the amount just added.
                FillListV(lKwotaRaportu.Index)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Resetting the field lets NEWKONTO open the picker again.
                fPlanKontKonto = Nothing

        End Select

    End Sub

    Private Sub fPlanKontKonta_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontKonta.PVFormEvent
        Dim loItem As CPozycjaRaportuKs = Item
        Dim loKonto As CKonto
        Dim loSubKonto As CKonto
        Dim loKwotaRaportu As CKwotaRaportuKs = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                loKonto = e.Item
                ' Adds one amount for each direct subaccount without setting TypKwoty by group,
                ' unlike the single-account path, then selects the last one added. An account
                ' without subaccounts adds nothing and shows a message.
                If loKonto.SubKonta.Count > 0 Then
                    For Each loSubKonto In loKonto.SubKonta
                        loKwotaRaportu = New CKwotaRaportuKs()
                        loKwotaRaportu.Konto = loSubKonto
                        loItem.Kwoty.Add(loKwotaRaportu)
                    Next
                    FillListV(loKwotaRaportu.Index)
                Else
                    MsgBox("Konto nie posiada analityki!", MsgBoxStyle.Information, "Dodawanie wielu kont")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontKonta = Nothing

        End Select

    End Sub

    Private Sub fKwotaZestawienia_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fKwotaRaportu.PVFormEvent
        Dim loItem As CPozycjaRaportuKs = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim loKwotaRaportu As CKwotaRaportuKs = e.Item

                ' An edited amount with Index 0 or more replaces its slot in Kwoty; any other
                ' Index is appended.
                If loKwotaRaportu.Index >= 0 Then
                    loItem.Kwoty(loKwotaRaportu.Index) = loKwotaRaportu
                Else
                    loItem.Kwoty.Add(loKwotaRaportu)
                End If

                FillListV(loKwotaRaportu.Index)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKwotaRaportu = Nothing

        End Select

    End Sub

    Private Sub fRejestryDokumentow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fRejestryDokumentow.PVFormEvent
        Dim loItem As CPozycjaRaportuKs = Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lRejestrDokumentow As CRejestrDokumentow = e.Item

                ' A register already in the list is ignored without a message, so the list holds
                ' no duplicates.
                If Not CType(loItem.Rejestry, CRejestryPozycjiRaportuKs).Exists(lRejestrDokumentow) Then
                    Dim loRejestrPozycjiRaportu As New CRejestrPozycjiRaportuKs
                    loRejestrPozycjiRaportu.RejestrDokumentow = lRejestrDokumentow
                    loItem.Rejestry.Add(loRejestrPozycjiRaportu)
                    FillListVRejestry(loRejestrPozycjiRaportu.Index)
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fRejestryDokumentow = Nothing

        End Select

    End Sub

    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is CboSymboleFormuly Then
            ' Index 0 is treated as no selection; any other symbol is inserted at the caret, e.g.
            ' text "A+" with the caret at 2 and symbol "B" becomes "A+B".
            If CboSymboleFormuly.SelectedIndex > 0 Then
                TxtFormula.Text = TxtFormula.Text.Insert(TxtFormula.SelectionStart, CboSymboleFormuly.Text)
            End If
        Else
            MyBase.PVOnCboBoxChanged(sender, e)
        End If
    End Sub

    Private Sub fPlanKontSubKontaNr_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontSubKontaNr.PVFormEvent
        Dim loItem As CPozycjaRaportuKs = Item
        Dim loKonto As CKonto
        Dim loSubKonto As CKonto
        Dim loKontoNr As CKonto
        Dim loKwotaRaportu As CKwotaRaportuKs = Nothing
        Dim lNrKonta As Integer = 0

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picked account must have a parent and a grandparent; otherwise nothing is
                ' added.
                If Not IsNothing(CType(e.Item, CKonto).Parent) Then
                    If Not IsNothing(CType(CType(e.Item, CKonto).Parent, CKonto).Parent) Then
                        loKonto = CType(CType(e.Item, CKonto).Parent, CKonto).Parent
                        lNrKonta = CType(e.Item, CKonto).Nr
                        ' For each subaccount of the grandparent, an account number
                        ' "<NrKonta>-<Nr>" is built from the picked account's Nr. For example,
                        ' subaccounts 201-1 and 201-2 with Nr 3 give 201-1-3 and 201-2-3.
                        For Each loSubKonto In loKonto.SubKonta

                            loKontoNr = Nothing
                            loKontoNr = New CKonto(loSubKonto.NrKonta & "-" & CStr(lNrKonta), "")

                            ' Only numbers that resolve to an existing account (Id above 0) become
                            ' amounts; the others are skipped.
                            If loKontoNr.Id > 0 Then
                                ' Unlike the other add paths, this amount is constructed with the
                                ' report item passed in.
                                loKwotaRaportu = New CKwotaRaportuKs(loItem)
                                loKwotaRaportu.Konto = loKontoNr

                                Select Case loKontoNr.Zespol
                                    Case 4, 5
                                        loKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
                                    Case 7
                                        loKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
                                End Select

                                loItem.Kwoty.Add(loKwotaRaportu)

                            End If
                        Next
                        ' Selects the last amount added; if none were found, the list is only
                        ' refreshed.
                        If Not IsNothing(loKwotaRaportu) Then
                            FillListV(loKwotaRaportu.Index)
                        Else
                            FillListV()
                        End If
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontSubKontaNr = Nothing

        End Select

    End Sub

End Class
