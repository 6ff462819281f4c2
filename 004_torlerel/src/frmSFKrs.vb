' Edits one financial statement object (Item cast to SFKrs_1_0.CSFKrsSprawozdanie) on top of the
' generic frmBaseDbItem form. PVFillForm copies the name and dates into the controls, and
' PVFillObject writes them back. The statement has seven sections (introduction, balance, RZiS,
' ZZW, RP, additional information and IDPD), and each has Add, Open and Delete buttons identified
' by their Tag strings. Add usually shows a chooser dialog, creates the section and then calls
' PVButtonClick again with the matching OPEN tag. After each action, PVKlawisze re-derives which
' buttons are visible from the item's state and enables OK and Save only while PVValidateForm
' passes.
Option Strict Off
Option Explicit On

''' <summary>
''' Every section action works on the same Item instance that the base form holds, so sub-dialogs
''' edit it in place rather than working on a copy.
''' </summary>
Public NotInheritable Class frmSFKrs
    Inherits frmBaseDbItem

    '------------------------------------------------------------------------------------------ frmSFKrs_Load ---
    '-- nazwa:       frmSFKrs_Load                                                                            --
    '-- opis:        Procedura Form_Load                                                                      --
    '--------------------------------------------------------------------------------------- 18-08-2021 12:00 --
    Private Sub frmSFKrs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any date change reruns PVKlawisze, so OK and Save are enabled or disabled as soon as a
        ' date breaks or satisfies the ordering rules in PVValidateForm.
        AddHandler DtDataOd.ValueChanged, AddressOf Dt_ValueChanged
        AddHandler DtDataDo.ValueChanged, AddressOf Dt_ValueChanged
        AddHandler DtDataSporzadzenia.ValueChanged, AddressOf Dt_ValueChanged

        ' All section buttons share one handler and are told apart only by their Tag, so each Tag
        ' must exactly match a Case string in PVButtonClick, for example "BILANSADD"; otherwise
        ' the click falls through to the base implementation.
        AddHandler BtWprAdd.Click, AddressOf Bt_Click
        AddHandler BtWprOpen.Click, AddressOf Bt_Click
        AddHandler BtWprDelete.Click, AddressOf Bt_Click
        AddHandler BtBilansAdd.Click, AddressOf Bt_Click
        AddHandler BtBilansOpen.Click, AddressOf Bt_Click
        AddHandler BtBilansDelete.Click, AddressOf Bt_Click
        AddHandler BtRzisAdd.Click, AddressOf Bt_Click
        AddHandler BtRzisOpen.Click, AddressOf Bt_Click
        AddHandler BtRzisDelete.Click, AddressOf Bt_Click
        AddHandler BtZzwAdd.Click, AddressOf Bt_Click
        AddHandler BtZzwOpen.Click, AddressOf Bt_Click
        AddHandler BtZzwDelete.Click, AddressOf Bt_Click
        AddHandler BtRpAdd.Click, AddressOf Bt_Click
        AddHandler BtRpOpen.Click, AddressOf Bt_Click
        AddHandler BtRpDelete.Click, AddressOf Bt_Click
        AddHandler BtInfoDodAdd.Click, AddressOf Bt_Click
        AddHandler BtInfoDodOpen.Click, AddressOf Bt_Click
        AddHandler BtInfoDodDelete.Click, AddressOf Bt_Click
        AddHandler BtIDPDAdd.Click, AddressOf Bt_Click
        AddHandler BtIDPDOpen.Click, AddressOf Bt_Click
        AddHandler BtIDPDDelete.Click, AddressOf Bt_Click
    End Sub

    '------------------------------------------------------------------------------------------- PVFillForm ---
    '-- nazwa:       PVFillForm                                                                               --
    '-- opis:        Funkcja wypełnia formatkę obiektem                                                       --
    '--------------------------------------------------------------------------------------- 18-08-2021 12:00 --
    Protected Overrides Sub PVFillForm()
        Dim lItem As SFKrs_1_0.CSFKrsSprawozdanie

        ' CType throws InvalidCastException if Item holds any other type, so this form can only be
        ' used with a statement object.
        lItem = CType(Item, SFKrs_1_0.CSFKrsSprawozdanie)
        ' The caption combines the statement type text with the schema version in parentheses, for
        ' example "<type> (<version>)".
        Text = lItem.TypSprawozdaniaAsString + " (" + lItem.KodSprWersjaSchemy + ")"

        TxtNazwa.Text = lItem.Nazwa
        DtDataOd.Value = lItem.DataOd
        DtDataDo.Value = lItem.DataDo
        DtDataSporzadzenia.Value = lItem.DataSporzadzenia
        ' The section labels are refreshed here, so they reflect the loaded item before the user
        ' clicks anything.
        FillLabels()
    End Sub

    '------------------------------------------------------------------------------------------ FillLabels ---
    '-- nazwa:       FillLabels                                                                               --
    '-- opis:        Wypełnia etykiety części sprawozdania                                                    --
    '--------------------------------------------------------------------------------------- 04-01-2018 14:41 --
    Private Sub FillLabels()
        Dim lItem As SFKrs_1_0.CSFKrsSprawozdanie

        lItem = CType(Item, SFKrs_1_0.CSFKrsSprawozdanie)
        ' Each later label takes its font from LblWprowadzenie, which is already bold after this
        ' line, so all seven labels share that label's family and size.
        LblWprowadzenie.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblBilans.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblRZiS.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblZZW.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblRP.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblDodInf.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        LblIDPD.Font = New Font(LblWprowadzenie.Font, FontStyle.Bold)
        ' Each label shows the text form of its section's type, so after a Delete resets a type to
        ' Brak, the label shows whatever text Brak maps to.
        LblWprowadzenie.Text = lItem.WprTypWprowadzeniaAsString
        LblBilans.Text = lItem.TypBilansuAsString
        LblRZiS.Text = lItem.TypRZiSAsString
        LblZZW.Text = lItem.TypZZWAsString
        LblRP.Text = lItem.TypRPAsString
        LblDodInf.Text = lItem.TypInfoDodAsString
        LblIDPD.Text = lItem.TypIDPDAsString
    End Sub

    '----------------------------------------------------------------------------------------- PVFillObject ---
    '-- nazwa:       PVFillObject                                                                             --
    '-- opis:        Funkcja wypełnia obiekt wartościami formularza                                           --
    '--------------------------------------------------------------------------------------- 18-08-2021 12:00 --
    Protected Overrides Sub PVFillObject()
        Dim lItem As SFKrs_1_0.CSFKrsSprawozdanie

        lItem = CType(Item, SFKrs_1_0.CSFKrsSprawozdanie)
        lItem.Nazwa = TxtNazwa.Text
        lItem.WprP3_DataOd = DtDataOd.Value
        lItem.WprP3_DataDo = DtDataDo.Value
        ' Only the name and the three dates are copied back here; the section contents are changed
        ' directly on lItem by the button actions and the sub-dialogs.
        lItem.DataSporzadzenia = DtDataSporzadzenia.Value
    End Sub

    '-------------------------------------------------------------------------------------- PVButtonClick ---
    '-- nazwa:       PVButtonClick                                                                            --
    '-- opis:        Naciśnięcia przycisków                                                                   --
    '--------------------------------------------------------------------------------------- 21-08-2021 12:00 --
    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Dim lItem As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lSFKrsParams As SFKrs_1_0.CSFKrsParams = Nothing
        Dim lEdit As Boolean = False

        ' Each recognised tag falls through to PVKlawisze and returns a new CRet, while an unknown
        ' tag returns the base result straight away without refreshing the buttons here.
        lItem = CType(Item, SFKrs_1_0.CSFKrsSprawozdanie)
        Select Case lStrTag
            Case "WPRADD"
                fWprWybor = New frmSFKrsWyborInMaMi
                ' The Mikro option is offered only for a micro statement, and Mala is offered for
                ' small or micro ones, so for SprFinJednostkaInna both radio buttons are disabled.
                fWprWybor.RbMikro.Enabled = lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                fWprWybor.RbMala.Enabled = (lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala) Or (lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
                ' The chosen type is read back from fWprWybor.Item after OK, so it does not matter
                ' whether the dialog edits this new object or replaces it.
                fWprWybor.Item = New SFKrs_1_0.CSFKrsParams
                If fWprWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lItem.WprTypWprowadzenia = CType(fWprWybor.Item, SFKrs_1_0.CSFKrsParams).TypSprawozdania
                    FillLabels()
                    lEdit = True
                End If
                fWprWybor.Dispose()
                ' The recursive call opens the introduction editor straight after a confirmed
                ' choice, and its own PVKlawisze and CRet run before control returns here; the
                ' returned CRet is ignored.
                If lEdit Then PVButtonClick("WPROPEN")
            Case "WPROPEN"
                ' The editor is chosen by the introduction type: Inna opens one form, while Mala
                ' and Mikro share another, and Brak or any other value opens nothing.
                Select Case lItem.WprTypWprowadzenia
                    Case SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        fWprWprowadzenieIn = New frmSFKrsWprowadzenieIn
                        fWprWprowadzenieIn.Item = lItem
                        fWprWprowadzenieIn.ShowDialog(Me)
                        fWprWprowadzenieIn.Dispose()
                    Case SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala, SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                        fWprWprowadzenieMaMi = New frmSFKrsWprowadzenieMaMi
                        fWprWprowadzenieMaMi.Item = lItem
                        fWprWprowadzenieMaMi.ShowDialog(Me)
                        fWprWprowadzenieMaMi.Dispose()
                End Select
            Case "WPRDELETE"
                If MsgBox("Usunąć wprowadzenie do sprawozdania?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wprowadzenie") = MsgBoxResult.Yes Then
                    ' Deleting the introduction only resets its type to Brak and clears no
                    ' collection, which is enough because PVKlawisze keys the introduction buttons
                    ' on that type alone.
                    lItem.WprTypWprowadzenia = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
                    FillLabels()
                End If
            Case "BILANSADD"
                lSFKrsParams = New SFKrs_1_0.CSFKrsParams
                ' The params are pre-seeded with the statement's own type, so the chooser starts
                ' from it as its default.
                lSFKrsParams.TypSprawozdania = lItem.TypSprawozdania
                fBilansWybor = New frmSFKrsWyborInMaMi
                fBilansWybor.RbMikro.Enabled = lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                fBilansWybor.RbMala.Enabled = (lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala) Or (lItem.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro)
                fBilansWybor.Item = lSFKrsParams
                If fBilansWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lItem.CreateBilans(CType(fBilansWybor.Item, SFKrs_1_0.CSFKrsParams).TypSprawozdania)
                    lEdit = True
                    FillLabels()
                End If
                fBilansWybor.Dispose()
                ' BILANSOPEN runs only when the chooser returned OK; cancelling just disposes the
                ' chooser and leaves the balance absent.
                If lEdit Then PVButtonClick("BILANSOPEN")
            Case "BILANSOPEN"
                fBilans = New frmSFKrsBRZR
                ' All of the position-table sections share frmSFKrsBRZR, and TypPozycji tells it
                ' which of the item's position collections to edit.
                fBilans.TypPozycji = frmSFKrsBRZR.eTypPozycji.Bilans
                fBilans.Item = lItem
                fBilans.ShowDialog(Me)
                fBilans.Dispose()
            Case "BILANSDELETE"
                If MsgBox("Usunąć bilans?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    ' The positions are cleared as well as the type, because PVKlawisze decides
                    ' the balance buttons from PozycjeBilansu.Count, not from TypBilansu.
                    lItem.PozycjeBilansu.Clear()
                    lItem.TypBilansu = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
                    FillLabels()
                End If
            Case "RZISADD"
                ' This chooser is a local variable, not a WithEvents field, and it is disposed in
                ' this same branch.
                Dim lfWybor As New frmSFKrsWyborRZiS

                lSFKrsParams = New SFKrs_1_0.CSFKrsParams
                lSFKrsParams.TypSprawozdania = lItem.TypSprawozdania
                ' The variant starts as Porownawczy, so that is the preselected option when the
                ' chooser opens.
                lSFKrsParams.WariantRZiS = SFKrs_1_0.CSFKrsSprawozdanie.eWariantRZiS.Porownawczy
                lfWybor.Item = lSFKrsParams
                If lfWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The values are read from lSFKrsParams rather than lfWybor.Item, so this
                    ' relies on the chooser editing the very object it was given.
                    lItem.CreateRZiS(lSFKrsParams.TypSprawozdania, lSFKrsParams.WariantRZiS, lSFKrsParams.WersjaRZiS)
                    FillLabels()
                    lEdit = True
                End If
                lfWybor.Dispose()
                If lEdit Then PVButtonClick("RZISOPEN")
            Case "RZISOPEN"
                fRZiS = New frmSFKrsBRZR
                fRZiS.TypPozycji = frmSFKrsBRZR.eTypPozycji.RZiS
                fRZiS.Item = lItem
                fRZiS.ShowDialog(Me)
                fRZiS.Dispose()
            Case "RZISDELETE"
                If MsgBox("Usunąć RZiS?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.PozycjeRZiS.Clear()
                    lItem.TypRZiS = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
                    ' The RZiS variant is also reset, so a later RZISADD starts from a clean
                    ' state.
                    lItem.WariantRZiS = SFKrs_1_0.CSFKrsSprawozdanie.eWariantRZiS.Brak
                    FillLabels()
                End If
            Case "ZZWADD"
                ' ZZW has no chooser, so clicking Add creates it and opens its editor immediately,
                ' with no way to cancel before creation.
                lItem.CreateZZW()
                FillLabels()
                PVButtonClick("ZZWOPEN")
            Case "ZZWOPEN"
                fZZW = New frmSFKrsBRZR
                fZZW.TypPozycji = frmSFKrsBRZR.eTypPozycji.ZZW
                fZZW.Item = lItem
                fZZW.ShowDialog(Me)
                fZZW.Dispose()
            Case "ZZWDELETE"
                If MsgBox("Usunąć zestawienie zmian w kapitale?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.PozycjeZZW.Clear()
                    lItem.TypZZW = SFKrs_1_0.CSFKrsSprawozdanie.eTypZZW.Brak
                    FillLabels()
                End If
            Case "RPADD"
                Dim lfWybor As New frmSFKrsWyborRP

                lSFKrsParams = New SFKrs_1_0.CSFKrsParams
                ' The cash-flow method starts as Brak, so the user must pick a method in the
                ' chooser; CreateRP receives whatever value the params hold after OK.
                lSFKrsParams.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Brak
                lfWybor.Item = lSFKrsParams
                If lfWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lItem.CreateRP(lSFKrsParams.TypRP)
                    FillLabels()
                    lEdit = True
                End If
                lfWybor.Dispose()
                If lEdit Then PVButtonClick("RPOPEN")
            Case "RPOPEN"
                fRP = New frmSFKrsBRZR
                fRP.TypPozycji = frmSFKrsBRZR.eTypPozycji.RP
                fRP.Item = lItem
                fRP.ShowDialog(Me)
                fRP.Dispose()
            Case "RPDELETE"
                If MsgBox("Usunąć rachunek przepływów pieniężnych?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.PozycjeRP.Clear()
                    lItem.TypRP = SFKrs_1_0.CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Brak
                    FillLabels()
                End If
            Case "INFODODADD"
                ' Additional information takes the statement's own type; if the statement type
                ' were Brak, the section would still count as absent and Add would stay visible.
                lItem.TypInfoDod = lItem.TypSprawozdania
                FillLabels()
                PVButtonClick("INFODODOPEN")
            Case "INFODODOPEN"
                fDodatkoweInformacje = New frmSFKrsDodatkoweInformacje
                fDodatkoweInformacje.Item = lItem
                fDodatkoweInformacje.ShowDialog(Me)
                fDodatkoweInformacje.Dispose()
                ' The labels are refreshed after the editor closes, because that dialog works on
                ' lItem directly and may have changed the types shown.
                FillLabels()
            Case "INFODODDELETE"
                Dim lStrMessage As String
                lStrMessage = "Usunąć " + lItem.TypInfoDodAsString + "?"
                ' The extra warning appears only when IDPD is JednostkaInna, but the deletion
                ' below clears IDPD whatever its type.
                If lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.JednostkaInna Then lStrMessage = lStrMessage + vbNewLine + "Wraz z informacją dodatkową zostanie usunięta " + lItem.TypIDPDAsString
                If MsgBox(lStrMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    ' IDPD is cleared together with the additional information, because PVKlawisze
                    ' shows IDPD buttons only while TypInfoDod is not Brak.
                    lItem.TypInfoDod = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
                    lItem.DodatkoweInformacje.Clear()
                    lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.Brak
                    lItem.PozycjeIDPD.Clear()
                    FillLabels()
                End If
            Case "IDPDADD"
                Dim lfWybor As New frmSFKrsWyborIDPD

                lSFKrsParams = New SFKrs_1_0.CSFKrsParams
                lfWybor.Item = lSFKrsParams
                If lfWybor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' Unlike the RZiS and RP branches, this branch reads the params back from
                    ' lfWybor.Item, so it also works if the dialog replaces the object.
                    lSFKrsParams = CType(lfWybor.Item, SFKrs_1_0.CSFKrsParams)
                    lItem.CreateIDPD(lSFKrsParams.WariantIDPD)
                    FillLabels()
                    lEdit = True
                End If
                lfWybor.Dispose()
                If lEdit Then PVButtonClick("IDPDOPEN")
            Case "IDPDOPEN"
                fIDPD = New frmSFKrsBRZR
                fIDPD.TypPozycji = frmSFKrsBRZR.eTypPozycji.IDPD
                fIDPD.Item = lItem
                fIDPD.ShowDialog(Me)
                fIDPD.Dispose()
            Case "IDPDDELETE"
                If MsgBox("Usunąć " + lItem.TypIDPDAsString + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.Brak
                    lItem.PozycjeIDPD.Clear()
                    FillLabels()
                End If
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        ' Every handled tag ends by recomputing button visibility and OK/Save enablement,
        ' including the inner calls made by the chained OPEN steps.
        PVKlawisze()
        Return New CRet()
    End Function

    '------------------------------------------------------------------------------------------- PVKlawisze ---
    '-- nazwa:       PVKlawisze                                                                               --
    '-- opis:        Ustawienie klawiszy                                                                      --
    '--------------------------------------------------------------------------------------- 01-09-2021 12:00 --
    Protected Overrides Sub PVKlawisze()
        Dim lItem As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lbResult As Boolean

        lItem = CType(Item, SFKrs_1_0.CSFKrsSprawozdanie)

        ' The end date is always read-only on this form, yet PVValidateForm still checks it
        ' against the other two dates.
        DtDataDo.Enabled = False
        BtWprAdd.Visible = lItem.WprTypWprowadzenia = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        BtWprOpen.Visible = lItem.WprTypWprowadzenia <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        BtWprDelete.Visible = lItem.WprTypWprowadzenia <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        ' Add and Open/Delete are mutually exclusive and keyed on the position count. For example,
        ' if CreateBilans produced zero positions, Add would show again and Open would stay
        ' hidden.
        BtBilansAdd.Visible = lItem.PozycjeBilansu.Count = 0
        BtBilansOpen.Visible = lItem.PozycjeBilansu.Count > 0
        BtBilansDelete.Visible = lItem.PozycjeBilansu.Count > 0
        BtRzisAdd.Visible = lItem.PozycjeRZiS.Count = 0
        BtRzisOpen.Visible = lItem.PozycjeRZiS.Count > 0
        BtRzisDelete.Visible = lItem.PozycjeRZiS.Count > 0
        BtZzwAdd.Visible = lItem.PozycjeZZW.Count = 0
        BtZzwOpen.Visible = lItem.PozycjeZZW.Count > 0
        BtZzwDelete.Visible = lItem.PozycjeZZW.Count > 0
        BtRpAdd.Visible = lItem.PozycjeRP.Count = 0
        BtRpOpen.Visible = lItem.PozycjeRP.Count > 0
        BtRpDelete.Visible = lItem.PozycjeRP.Count > 0
        BtInfoDodAdd.Visible = lItem.TypInfoDod = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        BtInfoDodOpen.Visible = lItem.TypInfoDod <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        BtInfoDodDelete.Visible = lItem.TypInfoDod <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak
        ' The IDPD buttons appear only once additional information exists. Add shows when IDPD is
        ' Brak, Open and Delete show only for JednostkaInna, and any other IDPD value hides all
        ' three.
        BtIDPDAdd.Visible = (lItem.TypInfoDod <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak) And (lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.Brak)
        BtIDPDOpen.Visible = (lItem.TypInfoDod <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak) And (lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.JednostkaInna)
        BtIDPDDelete.Visible = (lItem.TypInfoDod <> SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.Brak) And (lItem.TypIDPD = SFKrs_1_0.CSFKrsSprawozdanie.eTypIDPD.JednostkaInna)

        ' The validation result drives both OK and Save, so neither can be used while the name is
        ' blank or the dates are out of order.
        lbResult = PVValidateForm().BResult
        BtOk.Enabled = lbResult
        BtSave.Enabled = lbResult
    End Sub

    '--------------------------------------------------------------------------------------- PVValidateForm ---
    '-- nazwa: PVValidateForm                                                                                --
    '-- opis:  Sprawdza wartości wpisane przez użytkownika                                                   --
    '--------------------------------------------------------------------------------------- 18-08-2021 12:00 --
    Protected Overrides Function PVValidateForm() As CRet
        Dim lbRes As Boolean = True

        ' Trim means a name made only of spaces counts as empty.
        If Trim(TxtNazwa.Text) = "" Then lbRes = False
        ' The period must not run backwards: from 01-03 to 28-02 fails, and equal dates pass.
        If DtDataOd.Value > DtDataDo.Value Then lbRes = False
        ' The preparation date must be on or after the period end. For example, an end of 31-12
        ' with a preparation date of 30-12 fails, and a preparation date of 31-12 passes.
        If DtDataSporzadzenia.Value < DtDataDo.Value Then lbRes = False
        Return New CRet(lbRes)
    End Function

    ''' <summary>
    ''' Shared by all three date pickers, so that any date edit immediately re-runs validation and
    ''' the button refresh.
    ''' </summary>
    Private Sub Dt_ValueChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub

    '---------------------------------------------------------------------------------------------- Bt_Click ---
    '-- nazwa:       Bt_Click                                                                                 --
    '-- opis:        Obsługa naciśnięcia przycisków                                                           --
    '--------------------------------------------------------------------------------------- 04-01-2018 14:41 --
    Private Sub Bt_Click(sender As Object, e As EventArgs)
        ' Tag is an Object that is passed as the string tag through the implicit conversion
        ' allowed by Option Strict Off. The CType to Button throws if the sender is not a Button,
        ' and the returned CRet is discarded.
        MyBase.PVButtonClick(CType(sender, Button).Tag)
        ' Visibility is refreshed again after the base call returns, so the buttons match the item
        ' even when the action went through the base path.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Each dialog field is reassigned on every open and disposed right after ShowDialog returns,
    ''' so between clicks it still refers to the last, already disposed form.
    ''' </summary>
    Private WithEvents fWprWybor As frmSFKrsWyborInMaMi
    Private WithEvents fWprWprowadzenieIn As frmSFKrsWprowadzenieIn
    Private WithEvents fWprWprowadzenieMaMi As frmSFKrsWprowadzenieMaMi

    ''' <summary>
    ''' The balance chooser has the same form type as the introduction chooser but its own field, so
    ''' the two choices never share an instance.
    ''' </summary>
    Private WithEvents fBilansWybor As frmSFKrsWyborInMaMi
    ''' <summary>
    ''' These five fields all hold frmSFKrsBRZR instances, and each branch sets TypPozycji before
    ''' ShowDialog so the instance edits its own section.
    ''' </summary>
    Private WithEvents fBilans As frmSFKrsBRZR
    Private WithEvents fRZiS As frmSFKrsBRZR
    Private WithEvents fZZW As frmSFKrsBRZR
    Private WithEvents fRP As frmSFKrsBRZR
    Private WithEvents fIDPD As frmSFKrsBRZR

    ''' <summary>
    ''' Holds the additional-information editor; the INFODODOPEN branch creates and disposes it.
    ''' </summary>
    Private WithEvents fDodatkoweInformacje As frmSFKrsDodatkoweInformacje
End Class
