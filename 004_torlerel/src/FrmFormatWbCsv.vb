''' <summary>
''' Edits a CFormatWbCsv item, which holds the settings of a delimited text file format: code page,
''' line ends, separators, header and footer rows, and the numbers of the fields to read. PVFillForm
''' copies each property of the item into its control, and PVFillObject copies the controls back
''' into the same properties. Both methods turn check boxes into CApp.YesNo values and radio groups
''' into the matching enum members. PVKlawisze enables only the inputs that the current choices make
''' relevant, and enables BtOk and BtSave only when PVValidateForm passes. The item and the controls
''' are the only state the methods share.
''' </summary>
Public NotInheritable Class FrmFormatWbCsv
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Loads the item into the controls, one group at a time. Each radio group and check box is set
    ''' from a comparison, so a stored value that matches no option leaves every button in that
    ''' group unchecked.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        With DirectCast(Item, CFormatWbCsv)
            ' The window caption comes from the item's FriendName, not from the editable Nazwa.
            Me.Text = .FriendName

            TxtNazwa.Text = .Nazwa

            ' The item fills these combos itself and is given the current value. PVFillObject
            ' later casts the CodePage and LineEndType entries to CListItem and converts the
            ' DateFormat entry with CStr, so whatever is added here must fit those conversions.
            .FillCboCodePage(CboCodePage, .CodePage)
            .FillCboLineEndType(CboLineEndType, .LineEndType)
            .FillCboDateFormat(CboDateFormat, .DateFormat)

            TxtSepField.Text = .SepField
            TxtSepMultiTextField.Text = .SepMultiTextField
            TxtSepDec.Text = .SepDec

            ' Only CApp.YesNo.Yes shows as checked; any other stored value shows as unchecked.
            ChkHeaderRow.Checked = (.HeaderRow = CApp.YesNo.Yes)
            ChkFooterRow.Checked = (.FooterRow = CApp.YesNo.Yes)

            ' Assigning NumericUpDown.Value outside the control's Minimum and Maximum throws
            ' ArgumentOutOfRangeException, so a stored field number must fall inside the range set
            ' on each up-down control.
            NUpDnNrPolaDataOperacji.Value = .NrPolaDataOperacji
            NUpDnNrPolaKwotaOperacji.Value = .NrPolaKwotaOperacji
            ChkKwotaWGroszach.Checked = (.KwotaWGroszach = CApp.YesNo.Yes)

            ' Exactly one of these buttons is checked when the stored value is one of the four
            ' members. Otherwise none is checked, and PVFillObject then keeps the old value.
            RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Checked = (.TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.Minus_Wplata_Plus_Wyplata)
            RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Checked = (.TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.Minus_Wyplata_Plus_Wplata)
            RbTypRodzajuOperacjiKodWPolu.Checked = (.TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.KodWPolu)
            RbTypRodzajuOperacjiPolozenieRachGl.Checked = (.TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.PolozenieRachGl)

            NUpDnNrPolaKodRodzajuOperacji.Value = .NrPolaKodRodzajuOperacji
            TxtTypRodzajuOperacjiKodyWplat.Text = .TypRodzajuOperacjiKodyWplat
            TxtTypRodzajuOperacjiKodyWyplat.Text = .TypRodzajuOperacjiKodyWyplat

            RbRachunekGlBrak.Checked = (.RachunekGl = CFormatWbCsv.ERachunekGl.Brak)
            RbRachunekGlWierszNaglowka.Checked = (.RachunekGl = CFormatWbCsv.ERachunekGl.WierszNaglowka)
            RbRachunekGlPole.Checked = (.RachunekGl = CFormatWbCsv.ERachunekGl.Pole)
            RbRachunekGlZRachWirtualnego.Checked = (.RachunekGl = CFormatWbCsv.ERachunekGl.ZRachWirtualnego)
            NUpDnNrPolaRachunekGlWplata.Value = .NrPolaRachunekGlWplata
            NUpDnNrPolaRachunekGlWyplata.Value = .NrPolaRachunekGlWyplata
            NUpDnNrPolaRachunekGlNaglowek.Value = .NrPolaRachunekGlNaglowek

            RbRachunekKontrahBrak.Checked = (.RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Brak)
            RbRachunekKontrahPole.Checked = (.RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Pole)
            NUpDnNrPolaRachunekKontrahWplata.Value = .NrPolaRachunekKontrahWplata
            NUpDnNrPolaRachunekKontrahWyplata.Value = .NrPolaRachunekKontrahWyplata

            NUpDnNrPolaKontrahInfo01Wplata.Value = .NrPolaKontrahInfo01Wplata
            NUpDnNrPolaKontrahInfo02Wplata.Value = .NrPolaKontrahInfo02Wplata
            NUpDnNrPolaKontrahInfo03Wplata.Value = .NrPolaKontrahInfo03Wplata
            NUpDnNrPolaKontrahInfo04Wplata.Value = .NrPolaKontrahInfo04Wplata

            NUpDnNrPolaKontrahInfo01Wyplata.Value = .NrPolaKontrahInfo01Wyplata
            NUpDnNrPolaKontrahInfo02Wyplata.Value = .NrPolaKontrahInfo02Wyplata
            NUpDnNrPolaKontrahInfo03Wyplata.Value = .NrPolaKontrahInfo03Wyplata
            NUpDnNrPolaKontrahInfo04Wyplata.Value = .NrPolaKontrahInfo04Wyplata

            ChkKontrahInfo02.Checked = (.KontrahInfo02 = CApp.YesNo.Yes)
            ChkKontrahInfo03.Checked = (.KontrahInfo03 = CApp.YesNo.Yes)
            ChkKontrahInfo04.Checked = (.KontrahInfo04 = CApp.YesNo.Yes)

            NUpDnNrPolaTresc01.Value = .NrPolaTresc01
            NUpDnNrPolaTresc02.Value = .NrPolaTresc02
            NUpDnNrPolaTresc03.Value = .NrPolaTresc03
            NUpDnNrPolaTresc04.Value = .NrPolaTresc04

            ChkTresc02.Checked = (.Tresc02 = CApp.YesNo.Yes)
            ChkTresc03.Checked = (.Tresc03 = CApp.YesNo.Yes)
            ChkTresc04.Checked = (.Tresc04 = CApp.YesNo.Yes)
            ChkTrescDolaczKontrah.Checked = (.TrescDolaczKontrah = CApp.YesNo.Yes)

            RbRachunekWirtBrak.Checked = (.RachunekWirt = CFormatWbCsv.ERachunekWirt.Brak)
            RbRachunekWirtPole.Checked = (.RachunekWirt = CFormatWbCsv.ERachunekWirt.Pole)
            NUpDnNrPolaRachunekWirt.Value = .NrPolaRachunekWirt
            ChkRachunekWirtPoprzFraza.Checked = (.RachunekWirtPoprzFraza = CApp.YesNo.Yes)
            TxtRachunekWirtFraza.Text = .RachunekWirtFraza
            NUpDnRachunekWirtIloscZnakow.Value = .RachunekWirtIloscZnakow

            RbKosztyPrzychodyBrak.Checked = (.KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Brak)
            RbKosztyPrzychodyPole.Checked = (.KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Pole)
            NUpDnNrPolaKosztyPrzychody.Value = .NrPolaKosztyPrzychody
            TxtKosztyKody.Text = .KosztyKody
            TxtPrzychodyKody.Text = .PrzychodyKody
        End With
    End Sub

    ''' <summary>
    ''' Writes the controls back into the item. Every value is copied whether its control is enabled
    ''' or not, so field numbers for options that are switched off are saved as well.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        With DirectCast(Item, CFormatWbCsv)
            .Nazwa = TxtNazwa.Text

            ' Both combos need a selected CListItem here, because .Id is read from the cast result
            ' without a check.
            .CodePage = DirectCast(CboCodePage.SelectedItem, CListItem).Id
            .LineEndType = DirectCast(CboLineEndType.SelectedItem, CListItem).Id
            ' DateFormat is stored as the text of the selected entry, not as an Id.
            .DateFormat = CStr(CboDateFormat.SelectedItem)

            .SepField = TxtSepField.Text
            .SepMultiTextField = TxtSepMultiTextField.Text
            .SepDec = TxtSepDec.Text

            If ChkHeaderRow.Checked Then
                .HeaderRow = CApp.YesNo.Yes
            Else
                .HeaderRow = CApp.YesNo.No
            End If

            If ChkFooterRow.Checked Then
                .FooterRow = CApp.YesNo.Yes
            Else
                .FooterRow = CApp.YesNo.No
            End If

            ' Up-down values are copied unchanged; no range or duplicate check is made here beyond
            ' the one in PVValidateForm.
            .NrPolaDataOperacji = NUpDnNrPolaDataOperacji.Value
            .NrPolaKwotaOperacji = NUpDnNrPolaKwotaOperacji.Value

            If ChkKwotaWGroszach.Checked Then
                .KwotaWGroszach = CApp.YesNo.Yes
            Else
                .KwotaWGroszach = CApp.YesNo.No
            End If

            ' These are separate Ifs rather than an ElseIf chain. If none of the buttons is
            ' checked, the current value stays; if more than one were checked, the last matching
            ' line would win.
            If RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Checked Then .TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.Minus_Wplata_Plus_Wyplata
            If RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Checked Then .TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.Minus_Wyplata_Plus_Wplata
            If RbTypRodzajuOperacjiKodWPolu.Checked Then .TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.KodWPolu
            If RbTypRodzajuOperacjiPolozenieRachGl.Checked Then .TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.PolozenieRachGl
            .NrPolaKodRodzajuOperacji = NUpDnNrPolaKodRodzajuOperacji.Value
            .TypRodzajuOperacjiKodyWplat = TxtTypRodzajuOperacjiKodyWplat.Text
            .TypRodzajuOperacjiKodyWyplat = TxtTypRodzajuOperacjiKodyWyplat.Text

            If RbRachunekGlBrak.Checked Then .RachunekGl = CFormatWbCsv.ERachunekGl.Brak
            If RbRachunekGlWierszNaglowka.Checked Then .RachunekGl = CFormatWbCsv.ERachunekGl.WierszNaglowka
            If RbRachunekGlPole.Checked Then .RachunekGl = CFormatWbCsv.ERachunekGl.Pole
            If RbRachunekGlZRachWirtualnego.Checked Then .RachunekGl = CFormatWbCsv.ERachunekGl.ZRachWirtualnego
            .NrPolaRachunekGlWplata = NUpDnNrPolaRachunekGlWplata.Value
            .NrPolaRachunekGlWyplata = NUpDnNrPolaRachunekGlWyplata.Value
            .NrPolaRachunekGlNaglowek = NUpDnNrPolaRachunekGlNaglowek.Value

            If RbRachunekKontrahBrak.Checked Then .RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Brak
            If RbRachunekKontrahPole.Checked Then .RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Pole
            .NrPolaRachunekKontrahWplata = NUpDnNrPolaRachunekKontrahWplata.Value
            .NrPolaRachunekKontrahWyplata = NUpDnNrPolaRachunekKontrahWyplata.Value

            ' Info01 and Tresc01 have no check box, and PVKlawisze never disables their up-down
            ' controls, so they are always in use. Only 02 to 04 can be switched off.
            .NrPolaKontrahInfo01Wplata = NUpDnNrPolaKontrahInfo01Wplata.Value
            .NrPolaKontrahInfo02Wplata = NUpDnNrPolaKontrahInfo02Wplata.Value
            .NrPolaKontrahInfo03Wplata = NUpDnNrPolaKontrahInfo03Wplata.Value
            .NrPolaKontrahInfo04Wplata = NUpDnNrPolaKontrahInfo04Wplata.Value

            .NrPolaKontrahInfo01Wyplata = NUpDnNrPolaKontrahInfo01Wyplata.Value
            .NrPolaKontrahInfo02Wyplata = NUpDnNrPolaKontrahInfo02Wyplata.Value
            .NrPolaKontrahInfo03Wyplata = NUpDnNrPolaKontrahInfo03Wyplata.Value
            .NrPolaKontrahInfo04Wyplata = NUpDnNrPolaKontrahInfo04Wyplata.Value

            If ChkKontrahInfo02.Checked Then
                .KontrahInfo02 = CApp.YesNo.Yes
            Else
                .KontrahInfo02 = CApp.YesNo.No
            End If

            If ChkKontrahInfo03.Checked Then
                .KontrahInfo03 = CApp.YesNo.Yes
            Else
                .KontrahInfo03 = CApp.YesNo.No
            End If

            If ChkKontrahInfo04.Checked Then
                .KontrahInfo04 = CApp.YesNo.Yes
            Else
                .KontrahInfo04 = CApp.YesNo.No
            End If

            .NrPolaTresc01 = NUpDnNrPolaTresc01.Value
            .NrPolaTresc02 = NUpDnNrPolaTresc02.Value
            .NrPolaTresc03 = NUpDnNrPolaTresc03.Value
            .NrPolaTresc04 = NUpDnNrPolaTresc04.Value

            If ChkTresc02.Checked Then
                .Tresc02 = CApp.YesNo.Yes
            Else
                .Tresc02 = CApp.YesNo.No
            End If

            If ChkTresc03.Checked Then
                .Tresc03 = CApp.YesNo.Yes
            Else
                .Tresc03 = CApp.YesNo.No
            End If

            If ChkTresc04.Checked Then
                .Tresc04 = CApp.YesNo.Yes
            Else
                .Tresc04 = CApp.YesNo.No
            End If

            If ChkTrescDolaczKontrah.Checked Then
                .TrescDolaczKontrah = CApp.YesNo.Yes
            Else
                .TrescDolaczKontrah = CApp.YesNo.No
            End If

            ' The same pattern applies here: an unchecked pair leaves RachunekWirt as it was.
            If RbRachunekWirtBrak.Checked Then .RachunekWirt = CFormatWbCsv.ERachunekWirt.Brak
            If RbRachunekWirtPole.Checked Then .RachunekWirt = CFormatWbCsv.ERachunekWirt.Pole
            .NrPolaRachunekWirt = NUpDnNrPolaRachunekWirt.Value
            ' The phrase flag and text are saved even when RbRachunekWirtBrak is checked.
            ' PVValidateForm only checks the phrase text when RbRachunekWirtPole is on.
            If ChkRachunekWirtPoprzFraza.Checked Then
                .RachunekWirtPoprzFraza = CApp.YesNo.Yes
            Else
                .RachunekWirtPoprzFraza = CApp.YesNo.No
            End If
            .RachunekWirtFraza = TxtRachunekWirtFraza.Text
            .RachunekWirtIloscZnakow = NUpDnRachunekWirtIloscZnakow.Value

            If RbKosztyPrzychodyBrak.Checked Then .KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Brak
            If RbKosztyPrzychodyPole.Checked Then .KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Pole
            .NrPolaKosztyPrzychody = NUpDnNrPolaKosztyPrzychody.Value
            .KosztyKody = TxtKosztyKody.Text
            .PrzychodyKody = TxtPrzychodyKody.Text
        End With
    End Sub

    ''' <summary>
    ''' Brings enabled states into line with the current choices. Validation runs first, but it
    ''' reads only Checked, Text and Value and never Enabled, so the order of the two steps does not
    ''' change the result.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim BResult As Boolean = PVValidateForm().BResult

        ' Enable/Disable
        NUpDnNrPolaKodRodzajuOperacji.Enabled = RbTypRodzajuOperacjiKodWPolu.Checked
        ' The code fields take part only in the KodWPolu mode; the other three modes leave them
        ' disabled.
        TxtTypRodzajuOperacjiKodyWplat.Enabled = RbTypRodzajuOperacjiKodWPolu.Checked
        TxtTypRodzajuOperacjiKodyWyplat.Enabled = RbTypRodzajuOperacjiKodWPolu.Checked

        ' RbRachunekGlPole enables the two per-direction field numbers and
        ' RbRachunekGlWierszNaglowka enables the header field. Brak and ZRachWirtualnego leave all
        ' three disabled.
        NUpDnNrPolaRachunekGlWplata.Enabled = RbRachunekGlPole.Checked
        NUpDnNrPolaRachunekGlWyplata.Enabled = RbRachunekGlPole.Checked
        NUpDnNrPolaRachunekGlNaglowek.Enabled = RbRachunekGlWierszNaglowka.Checked

        NUpDnNrPolaRachunekKontrahWplata.Enabled = RbRachunekKontrahPole.Checked
        NUpDnNrPolaRachunekKontrahWyplata.Enabled = RbRachunekKontrahPole.Checked

        ' Each check box drives both its Wplata and its Wyplata field number.
        NUpDnNrPolaKontrahInfo02Wplata.Enabled = ChkKontrahInfo02.Checked
        NUpDnNrPolaKontrahInfo03Wplata.Enabled = ChkKontrahInfo03.Checked
        NUpDnNrPolaKontrahInfo04Wplata.Enabled = ChkKontrahInfo04.Checked
        NUpDnNrPolaKontrahInfo02Wyplata.Enabled = ChkKontrahInfo02.Checked
        NUpDnNrPolaKontrahInfo03Wyplata.Enabled = ChkKontrahInfo03.Checked
        NUpDnNrPolaKontrahInfo04Wyplata.Enabled = ChkKontrahInfo04.Checked

        NUpDnNrPolaTresc02.Enabled = ChkTresc02.Checked
        NUpDnNrPolaTresc03.Enabled = ChkTresc03.Checked
        NUpDnNrPolaTresc04.Enabled = ChkTresc04.Checked

        NUpDnNrPolaRachunekWirt.Enabled = RbRachunekWirtPole.Checked
        ChkRachunekWirtPoprzFraza.Enabled = RbRachunekWirtPole.Checked
        ' The phrase text needs both the Pole mode and the phrase check box. The check box itself
        ' can stay checked while it is disabled.
        TxtRachunekWirtFraza.Enabled = RbRachunekWirtPole.Checked And ChkRachunekWirtPoprzFraza.Checked
        NUpDnRachunekWirtIloscZnakow.Enabled = RbRachunekWirtPole.Checked

        NUpDnNrPolaKosztyPrzychody.Enabled = RbKosztyPrzychodyPole.Checked
        TxtKosztyKody.Enabled = RbKosztyPrzychodyPole.Checked
        TxtPrzychodyKody.Enabled = RbKosztyPrzychodyPole.Checked

        ' Enable:
        BtOk.Enabled = BResult
        ' Both buttons reflect validation at the moment of this call, so the method has to run
        ' again after any input changes to keep them current.
        BtSave.Enabled = BResult
    End Sub

    ''' <summary>
    ''' Starts from True, and each rule can only clear the flag. Every rule is evaluated, and the
    ''' outcome does not depend on their order.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True

        ' Only the name is trimmed. A separator made of a single space is not empty, so it passes.
        If Trim(TxtNazwa.Text) = "" Then BResult = False
        If TxtSepField.Text = "" Then BResult = False
        If TxtSepMultiTextField.Text = "" Then BResult = False
        If TxtSepDec.Text = "" Then BResult = False

        ' KodWPolu needs both code lists. For example, filling only TxtTypRodzajuOperacjiKodyWplat
        ' fails.
        If RbTypRodzajuOperacjiKodWPolu.Checked And (TxtTypRodzajuOperacjiKodyWplat.Text = "" Or TxtTypRodzajuOperacjiKodyWyplat.Text = "") Then
            BResult = False
        End If

        ' Taking the main account from the virtual account needs the virtual account to be read
        ' from a field, so ZRachWirtualnego together with RbRachunekWirtBrak is rejected.
        If (RbRachunekGlZRachWirtualnego.Checked And RbRachunekWirtBrak.Checked) Then
            BResult = False
        End If

        ' An empty phrase fails only when both the Pole mode and the phrase check box are on.
        If RbRachunekWirtPole.Checked And ChkRachunekWirtPoprzFraza.Checked And TxtRachunekWirtFraza.Text = "" Then
            BResult = False
        End If

        ' Unlike the rule above, one list is enough here: KosztyKody filled with PrzychodyKody
        ' empty passes, and only both empty fails.
        If RbKosztyPrzychodyPole.Checked And (TxtKosztyKody.Text = "" And TxtPrzychodyKody.Text = "") Then BResult = False

        ' With PolozenieRachGl and the Pole mode both chosen, the two main-account field numbers
        ' must differ. Wplata 3 with Wyplata 3 fails, and 3 with 4 passes.
        If RbTypRodzajuOperacjiPolozenieRachGl.Checked And RbRachunekGlPole.Checked And NUpDnNrPolaRachunekGlWplata.Value = NUpDnNrPolaRachunekGlWyplata.Value Then BResult = False

        ' The verdict is wrapped in a CRet; PVKlawisze reads it back through BResult.
        Return New CRet(BResult)
    End Function

End Class
