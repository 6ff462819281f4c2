''' <summary>
''' Edits one export field definition (a CPoleEkspPP held in the base form's Item) by copying its
''' properties into the controls and back. PVFillForm loads the controls and PVFillObject writes
''' them back to the same object. The value-type list depends on the selected field type, and the
''' two per-transfer-type boxes (plain and split payment) hold either constants or formulas
''' depending on the selected value type. PVKlawisze enables controls first by field type and then
''' by value type. It enables OK and Save only when PVValidateForm passes, and the combo change
''' handlers re-run this logic after each selection change.
''' </summary>
Public NotInheritable Class frmPoleEkspPP
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim pola As CPoleEkspPP

        pola = Item
        TxtNazwa.Text = pola.Nazwa
        ' The field-type combo must be filled first, because the next line reads its SelectedItem
        ' to choose which value types to offer; it requires that combo to end up with a selection.
        pola.FillCboTypPola(CboTypPola, New CListItem(pola.TypPola, pola.TypPolaAsString(pola.TypPola)))
        pola.FillCboTypWartosci(CboTypWartosci, New CListItem(pola.TypWartosci, pola.TypWartosciAsString(pola.TypWartosci)), CType(CType(CboTypPola.SelectedItem, CListItem).Id, CPoleEkspPP.eTypPola))
        TxtStalaWartosc.Text = pola.StalaWartosc
        NumIloscPodpol.Text = pola.IloscPodpol
        NumDlugoscPodpola.Text = pola.DlugoscPodpola
        TxtSeparatorPodpol.Text = pola.SeparatorPodpol
        CboSeperatorDziesietny.Text = pola.SeparatorDziesietny
        CboFormatString.Text = pola.FormatString
        NumMinDlugosc.Text = pola.MinDlugosc
        NumMaxDlugosc.Text = pola.MaxDlugosc
        ' Runs last because it reads the value-type selection made on the line above.
        FillTxtStalaFormula()
    End Sub

    ''' <summary>
    ''' For the two per-transfer-type value types, loads the plain and split entries from the item
    ''' as constants or as formulas. Any other value type leaves both boxes' text as it was, and
    ''' having no value-type selection clears both.
    ''' </summary>
    Private Sub FillTxtStalaFormula()
        Dim item As CPoleEkspPP = CType(Me.Item, CPoleEkspPP)
        If Not IsNothing(CboTypWartosci.SelectedItem) Then
            Select Case CType(CType(CboTypWartosci.SelectedItem, CListItem).Id, CPoleEkspPP.eTypWartosci)
                Case CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
                    TxtStalaFormulaPrzelewZwykly.Text = item.GetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly)
                    TxtStalaFormulaPlatnoscPodzielona.Text = item.GetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit)
                Case CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                    TxtStalaFormulaPrzelewZwykly.Text = item.GetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly)
                    TxtStalaFormulaPlatnoscPodzielona.Text = item.GetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit)
            End Select
        Else
            TxtStalaFormulaPrzelewZwykly.Text = ""
            TxtStalaFormulaPlatnoscPodzielona.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Both combos must have a selection, since their Ids are cast without a check; PVValidateForm
    ''' already fails when the value type is missing.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim pola As CPoleEkspPP = Item

        pola.Nazwa = TxtNazwa.Text
        pola.TypPola = CType(CType(CboTypPola.SelectedItem, CListItem).Id, CPoleEkspPP.eTypPola)
        pola.TypWartosci = CType(CType(CboTypWartosci.SelectedItem, CListItem).Id, CPoleEkspPP.eTypWartosci)
        pola.StalaWartosc = TxtStalaWartosc.Text
        ' Convert.ToInt32 rounds a fractional value to the nearest integer, with halves going to
        ' even, so 2.5 gives 2 and 3.5 gives 4.
        pola.IloscPodpol = Convert.ToInt32(NumIloscPodpol.Value)
        pola.DlugoscPodpola = Convert.ToInt32(NumDlugoscPodpola.Value)
        pola.SeparatorPodpol = TxtSeparatorPodpol.Text
        pola.SeparatorDziesietny = CboSeperatorDziesietny.Text
        pola.FormatString = CboFormatString.Text
        pola.MinDlugosc = Convert.ToInt32(NumMinDlugosc.Value)
        pola.MaxDlugosc = Convert.ToInt32(NumMaxDlugosc.Value)
        ' Per-transfer-type entries are stored only for the two per-type value types; for any
        ' other value type the item's stored constants and formulas are not touched.
        Select Case CType(CType(CboTypWartosci.SelectedItem, CListItem).Id, CPoleEkspPP.eTypWartosci)
            Case CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
                pola.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, TxtStalaFormulaPrzelewZwykly.Text)
                pola.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, TxtStalaFormulaPlatnoscPodzielona.Text)
            Case CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                pola.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, TxtStalaFormulaPrzelewZwykly.Text)
                pola.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, TxtStalaFormulaPlatnoscPodzielona.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Calls the base logic first and then applies two passes over the controls, so the value-type
    ''' pass overrides the field-type pass. For example, a Tekst field with value type Stala enables
    ''' min and max length in the first pass, and the second pass disables them again.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim le As Boolean = True
        Dim collPar = CType(Me.Item, CPoleEkspPP)
        MyBase.PVKlawisze()
        ' First pass: the field type decides which formatting controls apply.
        Select Case CType(CType(CboTypPola.SelectedItem, CListItem).Id, CPoleEkspPP.eTypPola)
            Case CPoleEkspPP.eTypPola.Data
                TxtStalaWartosc.Enabled = False
                NumIloscPodpol.Enabled = False
                NumDlugoscPodpola.Enabled = False
                TxtSeparatorPodpol.Enabled = False
                CboSeperatorDziesietny.Enabled = False
                CboFormatString.Enabled = True
                NumMinDlugosc.Enabled = False
                NumMaxDlugosc.Enabled = False
            Case CPoleEkspPP.eTypPola.Numeryczne
                TxtStalaWartosc.Enabled = True
                NumIloscPodpol.Enabled = False
                NumDlugoscPodpola.Enabled = False
                TxtSeparatorPodpol.Enabled = False
                CboSeperatorDziesietny.Enabled = True
                CboFormatString.Enabled = True
                NumMinDlugosc.Enabled = False
                NumMaxDlugosc.Enabled = False
            Case CPoleEkspPP.eTypPola.PodpolaTekst
                TxtStalaWartosc.Enabled = True
                NumIloscPodpol.Enabled = True
                NumDlugoscPodpola.Enabled = True
                TxtSeparatorPodpol.Enabled = True
                CboSeperatorDziesietny.Enabled = False
                CboFormatString.Enabled = False
                NumMinDlugosc.Enabled = True
                NumMaxDlugosc.Enabled = True
            Case CPoleEkspPP.eTypPola.Tekst
                TxtStalaWartosc.Enabled = True
                NumIloscPodpol.Enabled = False
                NumDlugoscPodpola.Enabled = False
                TxtSeparatorPodpol.Enabled = False
                CboSeperatorDziesietny.Enabled = False
                CboFormatString.Enabled = False
                NumMinDlugosc.Enabled = True
                NumMaxDlugosc.Enabled = True
        End Select
        ' Second pass, only when a value type is selected. The two per-transfer-type boxes are set
        ' only in the last two branches.
        If Not IsNothing(CboTypWartosci.SelectedItem) Then
            Select Case CType(CType(CboTypWartosci.SelectedItem, CListItem).Id, CPoleEkspPP.eTypWartosci)
                Case CPoleEkspPP.eTypWartosci.Stala
                    TxtStalaWartosc.Enabled = True
                    NumIloscPodpol.Enabled = False
                    NumDlugoscPodpola.Enabled = False
                    TxtSeparatorPodpol.Enabled = False
                    CboSeperatorDziesietny.Enabled = False
                    CboFormatString.Enabled = False
                    NumMinDlugosc.Enabled = False
                    NumMaxDlugosc.Enabled = False
                Case CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu, CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                    TxtStalaWartosc.Enabled = False
                    CboSeperatorDziesietny.Enabled = True
                    CboFormatString.Enabled = True
                    NumMinDlugosc.Enabled = False
                    NumMaxDlugosc.Enabled = False
                    TxtStalaFormulaPrzelewZwykly.Enabled = True
                    TxtStalaFormulaPlatnoscPodzielona.Enabled = True
                ' Leaves the sub-field, separator, format and length controls as the field-type
                ' pass set them.
                Case Else
                    TxtStalaWartosc.Enabled = False
                    TxtStalaFormulaPrzelewZwykly.Enabled = False
                    TxtStalaFormulaPlatnoscPodzielona.Enabled = False
            End Select
        End If
        ' OK and Save are enabled together, and only when validation passes.
        le = PVValidateForm.BResult
        BtOk.Enabled = le
        BtSave.Enabled = le
    End Sub

    ''' <summary>
    ''' Collects every rule into one flag and does not stop at the first failure. The name must be
    ''' non-blank after trimming, and a sub-field text type needs a separator, where a single space
    ''' counts because that text is not trimmed. A value type must be selected, and both
    ''' per-transfer-type boxes must be non-empty for the per-type value types.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim pole As CPoleEkspPP = CType(Me.Item, CPoleEkspPP)
        Dim bl As Boolean = True

        If CStr(Trim(TxtNazwa.Text)) = "" Then bl = False
        Select Case CType(CType(CboTypPola.SelectedItem, CListItem).Id, CPoleEkspPP.eTypPola)
            Case CPoleEkspPP.eTypPola.PodpolaTekst
                If CStr(TxtSeparatorPodpol.Text) = "" Then bl = False
        End Select
        If IsNothing(CboTypWartosci.SelectedItem) Then
            bl = False
        Else
            Select Case CType(CType(CboTypWartosci.SelectedItem, CListItem).Id, CPoleEkspPP.eTypWartosci)
                Case CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu, CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                    If CStr(TxtStalaFormulaPrzelewZwykly.Text) = "" Then bl = False
                    If CStr(TxtStalaFormulaPlatnoscPodzielona.Text) = "" Then bl = False
            End Select
        End If

        Return New CRet(bl)

    End Function

    Private Sub CboTypPola_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTypPola.SelectedIndexChanged
        Dim pole As CPoleEkspPP = CType(Me.Item, CPoleEkspPP)
        ' Refills the value types allowed for the new field type, passing the item's stored value
        ' type (Id only) rather than the current on-screen selection.
        pole.FillCboTypWartosci(CboTypWartosci, New CListItem(pole.TypWartosci), CType(CType(CboTypPola.SelectedItem, CListItem).Id, CPoleEkspPP.eTypPola))
        PVKlawisze()
    End Sub

    Private Sub CboTypWartosci_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTypWartosci.SelectedIndexChanged
        ' The boxes are refreshed before PVKlawisze because its validation checks their text.
        FillTxtStalaFormula()
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Re-evaluates control states and the OK/Save buttons after the selection changes.
    ''' </summary>
    Private Sub CboSeperatorDziesietny_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSeperatorDziesietny.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboFormatString_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFormatString.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
