Imports Xunit

''' <summary>
''' The forms written new, driven as their callers drive them: filter forms are shown
''' (Show) and hand their item back in PVFormEvent; edit dialogs are run with ShowDialog(owner) and
''' their caller reads the item after DialogResult.OK.
''' </summary>
<Collection("App")>
Public Class FormsNewTests

    ''' <summary>
    ''' The forms read MdlMain.ObjApp. An app left there by another test of the "App" collection,
    ''' whose tests xUnit runs one at a time, is kept; otherwise a bare CApp is set.
    ''' </summary>
    Public Sub New()
        If IsNothing(MdlMain.ObjApp) Then MdlMain.ObjApp = New CApp
    End Sub

    ''' <summary>
    ''' Runs the form as a modal dialog, acts on it once shown and returns what ShowDialog returns.
    ''' A failure inside the act closes the dialog and is rethrown here.
    ''' </summary>
    Private Shared Function RunDialog(ByVal lFrm As frmBaseItem, ByVal lAct As Action) As DialogResult
        ' An exception from the act is caught and held here, so it is raised after ShowDialog
        ' returns rather than inside the form's Shown event.
        Dim lErr As Exception = Nothing
        Dim lRet As DialogResult
        ' Acting on Shown runs the steps once the form is visible and has loaded its item into the
        ' controls.
        AddHandler lFrm.Shown, Sub()
                                   Try
                                       lAct()
                                   Catch ex As Exception
                                       lErr = ex
                                   End Try
                                   ' If the act neither clicked OK nor otherwise ended the dialog,
                                   ' closing it makes ShowDialog return, as Cancel, instead of
                                   ' waiting for user input forever.
                                   If lFrm.DialogResult = DialogResult.None Then lFrm.Close()
                               End Sub
        lRet = lFrm.ShowDialog(Nothing)
        ' A form closed after ShowDialog is not disposed by WinForms, so it is disposed here.
        lFrm.Dispose()
        ' Wrapping keeps the original exception as InnerException and reuses its message.
        If Not IsNothing(lErr) Then Throw New Exception(lErr.Message, lErr)
        Return lRet
    End Function

    ''' <summary>
    ''' Shows a filter form, ticks lChk if given, sets a reversed then a valid range, and clicks OK.
    ''' </summary>
    Private Shared Function RunFilter(ByVal lFrm As frmBaseItem, ByVal lDtOd As DateTimePicker, ByVal lDtDo As DateTimePicker, Optional ByVal lChk As CheckBox = Nothing) As Object
        ' This stays Nothing if the form never raises its OK event, so the caller's Assert.Same
        ' then fails.
        Dim lRetItem As Object = Nothing
        AddHandler lFrm.PVFormEvent, Sub(s, e)
                                         If e.Event = CFormEvent.FORM_EVENT.FORM_EVENT_OK Then lRetItem = e.Item
                                     End Sub
        ' Show is non-modal, so the test can drive the controls directly after it returns.
        lFrm.Show()
        Try
            If Not IsNothing(lChk) Then lChk.Checked = True
            ' A start of 10 March 15:30 with an end of 1 March is a reversed range, which must
            ' keep OK off.
            lDtOd.Value = New Date(2024, 3, 10, 15, 30, 0)
            lDtDo.Value = New Date(2024, 3, 1)
            Assert.False(lFrm.BtOk.Enabled)
            ' The end of 31 March 08:00 makes the range valid. The callers expect 10 March and 31
            ' March back at midnight, so the form must drop the times.
            lDtDo.Value = New Date(2024, 3, 31, 8, 0, 0)
            Assert.True(lFrm.BtOk.Enabled)
            lFrm.BtOk.PerformClick()
            ' After its OK event the form is expected to hide itself.
            Assert.False(lFrm.Visible)
        Finally
            ' Disposing in Finally keeps a failed assertion from leaving a form open for the next
            ' test.
            lFrm.Dispose()
        End Try
        Return lRetItem
    End Function

    <Fact>
    Public Sub FiltrGlosowania_OkHandsBackTheCheckedDateRange()
        ' The 2020 dates must all be replaced by the picked ones.
        Dim lFiltr As New CFiltrGlosowania(New Date(2020, 1, 1), New Date(2020, 1, 2))
        Dim lFrm As New frmFiltrGlosowania

        lFrm.Item = lFiltr
        Dim lRet As CFiltrGlosowania = RunFilter(lFrm, lFrm.DtDataOd, lFrm.DtDataDo, lFrm.ChkData)

        ' Same instance: the form fills in and hands back the item it was given, not a copy.
        Assert.Same(lFiltr, lRet)
        ' Is is true because RunFilter ticked ChkData.
        Assert.True(lRet.Is)
        Assert.Equal(New Date(2024, 3, 10), lRet.Data.DataOd)
        Assert.Equal(New Date(2024, 3, 31), lRet.Data.DataDo)
    End Sub

    <Fact>
    Public Sub PrintDokKasAllEw_OkHandsBackTheDateRange()
        Dim lFiltr As New CFiltrDataOdDo("Data", New Date(2020, 1, 1), New Date(2020, 1, 1))
        Dim lFrm As New frmPrintDokKasAllEw

        lFrm.Item = lFiltr
        Dim lRet As CFiltrDataOdDo = RunFilter(lFrm, lFrm.DtDataOd, lFrm.DtDataDo)

        Assert.Same(lFiltr, lRet)
        Assert.Equal(New Date(2024, 3, 10), lRet.DataOd)
        Assert.Equal(New Date(2024, 3, 31), lRet.DataDo)
    End Sub

    <Fact>
    Public Sub OddzialBanku_TakesOnlyAFourDigitIdentifier()
        Dim lOddzial As New COddzialBanku(New CBank)
        Dim lFrm As New frmOddzialBanku

        lFrm.Item = lOddzial
        Dim lRes As DialogResult = RunDialog(lFrm, Sub()
                                                        lFrm.TxtNazwa.Text = "Oddział 1"
                                                        ' A three-digit, a five-digit, a non-digit and an
                                                        ' empty identifier must each keep OK off. Each value
                                                        ' is passed as the failure message.
                                                        For Each lStr As String In {"123", "12345", "12a4", ""}
                                                            lFrm.TxtIdentyfikator.Text = lStr
                                                            Assert.False(lFrm.BtOk.Enabled, lStr)
                                                        Next
                                                        ' Surrounding spaces are accepted and trimmed, so "
                                                        ' 1234 " is saved as "1234".
                                                        lFrm.TxtIdentyfikator.Text = " 1234 "
                                                        lFrm.BtOk.PerformClick()
                                                    End Sub)

        Assert.Equal(DialogResult.OK, lRes)
        Assert.Equal("1234", lOddzial.Identyfikator)
        Assert.Equal("Oddział 1", lOddzial.Nazwa)
    End Sub

    <Fact>
    Public Sub ListaZobowiazan_NeedsOneTickedAndReturnsTheTicked()
        Dim lParams As New CParamsListaZobowiazan
        Dim lFrm As New frmListaZobowiazan
        For Each lStr As String In {"FV/1", "FV/2", "FV/3"}
            lParams.CollLista.Add(New CZobowiazanie With {.NrDokumentu = lStr})
        Next

        lFrm.Item = lParams
        Dim lRes As DialogResult = RunDialog(lFrm, Sub()
                                                        Assert.Equal(3, lFrm.ListVZobowiazania.Items.Count)
                                                        ' With nothing ticked, OK must stay off.
                                                        Assert.False(lFrm.BtOk.Enabled)
                                                        lFrm.ListVZobowiazania.Items(0).Checked = True
                                                        lFrm.ListVZobowiazania.Items(2).Checked = True
                                                        lFrm.BtOk.PerformClick()
                                                    End Sub)

        Assert.Equal(DialogResult.OK, lRes)
        ' CollRet holds only the ticked obligations, in list order: FV/1 and FV/3, without FV/2.
        Assert.Equal({"FV/1", "FV/3"}, lParams.CollRet.Cast(Of CZobowiazanie).Select(Function(z) z.NrDokumentu))
    End Sub

    ''' <summary>Both attribute forms keep the typed name in the item and refuse a blank one.</summary>
    <Fact>
    Public Sub CechaAndPodgrupa_KeepTheNameInMemory()
        Dim lPodgrupa As New CCechaZapisu.CPodgrupaCechyZapisu(New CCechaZapisu.CGrupaCechyZapisu)
        Dim lCecha As New CCechaZapisu(lPodgrupa)
        ' The two forms run one test body through their shared base types frmBaseItem and
        ' CBaseDbItemSort.
        Dim lCases As New List(Of Tuple(Of frmBaseItem, CBaseDbItemSort))
        lCases.Add(Tuple.Create(Of frmBaseItem, CBaseDbItemSort)(New frmPodgrupaCechyZapisu, lPodgrupa))
        lCases.Add(Tuple.Create(Of frmBaseItem, CBaseDbItemSort)(New frmCechaZapisu, lCecha))

        For Each lObjCase In lCases
            Dim lFrm As frmBaseItem = lObjCase.Item1
            ' The control is found by name, searching nested controls, because frmBaseItem exposes
            ' no TxtNazwa member.
            Dim lTxt As TextBox = CType(lFrm.Controls.Find("TxtNazwa", True)(0), TextBox)
            lFrm.Item = lObjCase.Item2
            Dim lRes As DialogResult = RunDialog(lFrm, Sub()
                                                            ' A name made only of spaces counts as blank.
                                                            lTxt.Text = "  "
                                                            Assert.False(lFrm.BtOk.Enabled)
                                                            lTxt.Text = "Remont"
                                                            lFrm.BtOk.PerformClick()
                                                        End Sub)
            Assert.Equal(DialogResult.OK, lRes)
            Assert.Equal("Remont", lObjCase.Item2.Nazwa)
        Next
    End Sub

    <Fact>
    Public Sub License_WithoutKeySaysUnregistered()
        Dim lFrm As frmLicense = ObjApp.FrmLicense
        lFrm.Show()
        Try
            Assert.StartsWith("Program nie jest zarejestrowany.", lFrm.lblStatus.Text)
            ' The unregistered status is expected in red.
            Assert.Equal(Color.Red, lFrm.lblStatus.ForeColor)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Fa3PreviewKsefuj_OkConfirmsAndCloseCancels()
        Dim lDokumenty As New List(Of CDokumentCzynszowy)
        ' A rent document takes the logged-in user's period; a user logged in always has one.
        ObjApp.CurrentUser.Config.Okres = New COkres
        ' Finally clears the period again once the documents exist, so only their construction
        ' sees it.
        Try
            For Each lStr As String In {"DC/1", "DC/2"}
                lDokumenty.Add(New CDokumentCzynszowy(ObjApp.Db) With {.HtmlPreview = "<html><body>" & lStr & "</body></html>"})
            Next
        Finally
            ObjApp.CurrentUser.Config.Okres = Nothing
        End Try

        ' Each case pairs the button to click with the result ShowDialog must return: OK for OK,
        ' Cancel for Close.
        For Each lObjCase In {Tuple.Create("OK", DialogResult.OK), Tuple.Create("CLOSE", DialogResult.Cancel)}
            Dim lFrm As New FrmFa3PreviewKsefuj
            lFrm.PVSetItem(lDokumenty)
            Dim lRes As DialogResult = RunDialog(lFrm, Sub()
                                                            ' The list shows one row per document handed in.
                                                            Assert.Equal(2, lFrm.ListVDokumenty.Items.Count)
                                                            If lObjCase.Item1 = "OK" Then lFrm.BtOk.PerformClick() Else lFrm.BtClose.PerformClick()
                                                        End Sub)
            Assert.Equal(lObjCase.Item2, lRes)
        Next
    End Sub

    ''' <summary>A months count past the Integer range keeps OK off, instead of OK failing on the conversion.</summary>
    <Fact>
    Public Sub PrintTarczaEnergetyczna_TakesOnlyAWholeMonthsCount()
        Dim lObjTarcza As New CPrintTarczaEnergetyczna
        lObjTarcza.Skladniki.Add(New CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik With {.Skladnik = New CSkladnik With {.Nazwa = "Ciepło"}})
        Dim lFrm As New FrmPrintTarczaEnergetyczna
        lFrm.Item = lObjTarcza
        lFrm.Show()
        Try
            ' The text choice is filled and selected by hand, so in this test only the months
            ' count decides OK.
            lFrm.CboTekst.Items.Add(New CListItem(1, "Tarcza"))
            lFrm.CboTekst.SelectedIndex = lFrm.CboTekst.Items.Count - 1
            ' 3000000000 is above Integer.MaxValue, 2147483647.
            lFrm.TxtIloscMiesiecyRok.Text = "3000000000"
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtIloscMiesiecyRok.Text = "10"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>A Sort past the Integer range keeps OK off; saving it would overflow in PVFillObject.</summary>
    <Fact>
    Public Sub HelpArticleItem_RefusesASortPastTheIntegerRange()
        Dim lFrm As New frmHelpArticleItem
        lFrm.Item = New CHelpArticleItem
        lFrm.Show()
        Try
            ' 3000000000 is above Integer.MaxValue, so it must keep OK off, while 30 is accepted.
            lFrm.TxtSort.Text = "3000000000"
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtSort.Text = "30"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A correction of a past period opens with the dates it was given: the pickers' bounds are set
    ''' first, and the clamp that follows must not overwrite them.
    ''' </summary>
    <Fact>
    Public Sub KorektaPlusMinusDokCz_PastPeriodKeepsItsCorrectionDates()
        Dim lKorekta As New CKorektaPlusMinusDokCz(New Date(2020, 1, 1), New Date(2020, 1, 31))
        Dim lFrm As New frmKorektaPlusMinusDokCz

        lFrm.Item = lKorekta
        ' Clicking OK at once, without touching the pickers, shows whether opening the form alone
        ' changed the dates.
        Dim lRes As DialogResult = RunDialog(lFrm, Sub() lFrm.BtOk.PerformClick())

        Assert.Equal(DialogResult.OK, lRes)
        Assert.Equal(New Date(2020, 1, 1), lKorekta.DataKorektyOd)
        Assert.Equal(New Date(2020, 1, 31), lKorekta.DataKorektyDo)
        ' The correction factor for this item is expected to be -1.
        Assert.Equal(-1D, lKorekta.WskaznikKorekty())
    End Sub

    ''' <summary>Ticking the account range while the pattern is ticked switches to the range.</summary>
    <Fact>
    Public Sub FiltrObrotySalda_RangeReplacesPattern()
        Dim lFrm As New frmFiltrObrotySalda

        lFrm.Item = New CFiltrObrotySalda(New COkres)
        lFrm.Show()
        Try
            ' This selects analytical accounts before ticking the account criteria.
            lFrm.RbAnal.Checked = True
            lFrm.ChkKontoPattern.Checked = True
            ' Ticking the range while the pattern is ticked must untick the pattern, so at most
            ' one of the two criteria is on.
            lFrm.ChkKontoOdDo.Checked = True
            Assert.True(lFrm.ChkKontoOdDo.Checked)
            Assert.False(lFrm.ChkKontoPattern.Checked)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>A saved counterparty criterion is shown ticked and stays on after OK.</summary>
    <Fact>
    Public Sub FiltrUmowy_KeepsTheCounterpartyCriterion()
        Dim lFiltr As New CFiltrUmowy(CRejestrUmow.eKontekst.Sekretariat, New Date(2024, 3, 1))
        Dim lFrm As New frmFiltrUmowy

        ' The criterion is stored on the item before the form receives it, so the form has to read
        ' it from the item.
        lFiltr.Kontrahent.Is = True
        lFrm.Item = lFiltr
        lFrm.Show()
        Try
            Assert.True(lFrm.ChkKontrahent.Checked)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' With no year to pick (no register has periods), OK and the action buttons stay off, since
    ''' PVFillObject reads the selected year.
    ''' </summary>
    <Fact>
    Public Sub INetExport_WithoutAYearKeepsOkAndTheActionsOff()
        Dim lDbOld As CDb = ObjApp.Db
        ' An empty CDb is set only when none exists; Finally puts back whatever was there, Nothing
        ' included.
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmINetExport
        Try
            lFrm.Item = New CINetExportParams(2024, 3)
            lFrm.Show()
            ' Ticking an action would normally enable buttons; with no year to pick they must stay
            ' off.
            lFrm.ChkAktWlasciciele.Checked = True
            ' No register has periods, so there is no year to offer.
            Assert.Equal(0, lFrm.CboRok.Items.Count)
            Assert.False(lFrm.BtAkt.Enabled)
            Assert.False(lFrm.BtOk.Enabled)
            ' The administration tab's button is checked after switching to that tab.
            lFrm.Tab.SelectedTab = lFrm.TabAdministracja
            Assert.False(lFrm.BtZarz.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>The stored country code is shown in the box that OK and Save write back.</summary>
    <Fact>
    Public Sub GlobalConfig_ShowsTheStoredCountryCode()
        Dim lPrevApp As CApp = MdlMain.ObjApp
        Dim lPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' OpenApp replaces both ObjApp and the thread culture, so both are saved first and
        ' restored in Finally.
        Dim lApp As CApp = DataTestApp.OpenApp()
        Dim lFrm As New frmGlobalConfig
        Try
            ' OpenApp stores "PL"; setting "DE" afterwards means a shown "DE" can only have come
            ' from this item.
            lApp.Config.FirmaKodKraju = "DE"
            lFrm.Item = lApp.Config
            lFrm.Show()
            Assert.Equal("DE", lFrm.TxtFirmaKodKraju.Text)
        Finally
            lFrm.Dispose()
            MdlMain.ObjApp = lPrevApp
            Threading.Thread.CurrentThread.CurrentCulture = lPrevCulture
        End Try
    End Sub

    ''' <summary>With nothing to report only the placeholder row shows; Copy on it must not fail.</summary>
    <Fact>
    Public Sub InfoList_CopyWithNoItemsDoesNotFail()
        Dim lFrm As New frmInfoList
        lFrm.Item = New Collection
        lFrm.Show()
        Try
            ' An empty collection still shows one placeholder row, which is selected.
            Assert.Equal(1, lFrm.ListV.SelectedItems.Count)
            ' Copy is run on the placeholder row itself.
            lFrm.CtxMnuStCopy.PerformClick()
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>Delete on the unit's documents takes out every selected document, not only the first.</summary>
    <Fact>
    Public Sub LokalTech_DeleteRemovesEverySelectedDocument()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        ' Building CLokal and its documents needs a period on the current user; Finally clears it.
        ObjApp.CurrentUser.Config.Okres = New COkres
        Dim lLokal As New CLokal(New CBudynek)
        For Each lStr As String In {"A", "B", "C"}
            lLokal.DokumentyZewnetrzne.Add(New CDokumentZewnetrzny(lLokal) With {.Nazwa = lStr})
        Next
        Dim lFrm As New frmLokalTech
        Try
            lFrm.Item = lLokal
            lFrm.Show()
            lFrm.Tab.SelectedTab = lFrm.TabDokumenty
            ' Selecting the first and third documents (A and C) leaves B between them unselected.
            lFrm.ListVDokumenty.Items(0).Selected = True
            lFrm.ListVDokumenty.Items(2).Selected = True
            Assert.Equal(2, lFrm.ListVDokumenty.SelectedItems.Count)
            ' ToolBarButton has no PerformClick, so the toolbar's protected OnButtonClick is
            ' invoked by reflection with the Delete button, as a click would raise it.
            GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lFrm.TBarDokumenty, {New ToolBarButtonClickEventArgs(lFrm.TBarDokumentyBtDelete)})
            ' Only B may remain; removing just A would leave both B and C.
            Assert.Equal({"B"}, lLokal.DokumentyZewnetrzne.Cast(Of CDokumentZewnetrzny).Select(Function(d) d.Nazwa))
        Finally
            lFrm.Dispose()
            ObjApp.CurrentUser.Config.Okres = Nothing
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>
    ''' Switching a transfer-export field from per-type constants to per-type formulas shows the
    ''' stored formulas, so OK does not save the constants as formulas.
    ''' </summary>
    <Fact>
    Public Sub PoleEkspPP_SwitchToFormulasKeepsTheStoredFormulas()
        Dim lPole As New CPoleEkspPP(New CFormatEkspPP)
        Dim lFrm As New frmPoleEkspPP

        lPole.Nazwa = "Pole"
        lPole.TypPola = CPoleEkspPP.eTypPola.Tekst
        lPole.TypWartosci = CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
        ' The constants (S1, S2) and the formulas (F1, F2) hold distinct values, so the assertions
        ' can tell which text was saved into which field.
        lPole.StalaDlaTypuPrzelewu = "[1:S1][2:S2]"
        lPole.FormulaDlaTypuPrzelewu = "[1:F1][2:F2]"
        lFrm.Item = lPole
        Dim lRes As DialogResult = RunDialog(lFrm, Sub()
                                                        ' The formulas entry is found by its Id, not by its
                                                        ' position in the list.
                                                        For Each lItm As CListItem In lFrm.CboTypWartosci.Items
                                                            If lItm.Id = CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu Then lFrm.CboTypWartosci.SelectedItem = lItm
                                                        Next
                                                        lFrm.BtOk.PerformClick()
                                                    End Sub)

        Assert.Equal(DialogResult.OK, lRes)
        Assert.Equal(CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu, lPole.TypWartosci)
        ' After switching, the formulas keep their stored text and the constants are left
        ' untouched.
        Assert.Equal("[1:F1][2:F2]", lPole.FormulaDlaTypuPrzelewu)
        Assert.Equal("[1:S1][2:S2]", lPole.StalaDlaTypuPrzelewu)
    End Sub

    ''' <summary>A current meter reading below zero keeps OK off, even one that rounds to 0,00.</summary>
    <Fact>
    Public Sub PozycjaOdczytu_RefusesASlightlyNegativeReading()
        Dim lPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under pl-PL the comma is the decimal separator, so "-0,004" parses as minus four
        ' thousandths.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Dim lPoz As New COdczyt.CPozycjaOdczytu(New COdczyt)
        lPoz.Lokal = New CLokal
        lPoz.Platnik = New CPozycjaSlownika
        lPoz.Miernik = New CMiernik
        Dim lFrm As New frmPozycjaOdczytu
        Try
            lFrm.Item = lPoz
            lFrm.Show()
            ' -0,004 shows as 0,00 at two decimals but is still below zero, so OK must stay off.
            lFrm.TxtStanAkt.Text = "-0,004"
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtStanAkt.Text = "12,5"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = lPrevCulture
        End Try
    End Sub

    ''' <summary>A blank sort order keeps OK off; saving it would fail in the Integer conversion.</summary>
    <Fact>
    Public Sub PozycjaRaportuRozliczenia_BlankSortKeepsOkOff()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmPozycjaRaportuRozliczenia
        Try
            lFrm.Item = New CPozycjaRaportuRozliczenia
            lFrm.Show()
            ' The account list is filled by hand, since the empty CDb supplies none.
            lFrm.CboKonto.Items.Add(New CListItem(1, "200 - Rozrachunki"))
            lFrm.CboKonto.SelectedIndex = 0
            lFrm.TxtNazwa.Text = "Saldo"
            ' An empty sort order must keep OK off; "5" must enable it.
            lFrm.TxtSort.Text = ""
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtSort.Text = "5"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>With no VAT type to pick for the register, the entry opens with OK off instead of failing.</summary>
    <Fact>
    Public Sub PozycjaDokumentuVatInne_WithoutAVatTypeOpensWithOkOff()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmPozycjaDokumentuVatInne
        Try
            ' A VAT document takes the logged-in user's period; a user logged in always has one.
            ObjApp.CurrentUser.Config.Okres = New COkres
            lFrm.Item = New CPozycjaDokumentuVat(New CDokumentVat)
            lFrm.Show()
            ' The empty CDb supplies no VAT types, so the list is empty.
            Assert.Equal(0, lFrm.CboTypVat.Items.Count)
            Assert.False(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.CurrentUser.Config.Okres = Nothing
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>On an approved receipt the value of a manual-value line stays locked like its price.</summary>
    <Fact>
    Public Sub PozycjaDokumentuMagazynowegoPrzychod_ApprovedDocumentLocksTheValue()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmPozycjaDokumentuMagazynowegoPrzychod
        Try
            ObjApp.CurrentUser.Config.Okres = New COkres
            Dim lDok As New CDokumentMagazynowy(ObjApp.Db)
            lDok.RodzajDokumentu = New CRodzajDokumentuMagazynowego With {.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_PZ}
            ' An approved receipt (PZ) with a manual-value line: both price and value must be
            ' locked.
            lDok.Zatwierdzony = CApp.YesNo.Yes
            Dim lPoz As New CPozycjaDokumentuMagazynowego(lDok)
            lPoz.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna
            lFrm.Item = lPoz
            lFrm.Show()
            Assert.False(lFrm.TxtCena.Enabled)
            Assert.False(lFrm.TxtWartosc.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.CurrentUser.Config.Okres = Nothing
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>A virtual account needs the 26-digit main account number as well as its own 20 digits.</summary>
    <Fact>
    Public Sub RachunekBankowy_VirtualAccountNeedsTheMainNumber()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmRachunekBankowy
        Try
            lFrm.Item = New CRachunekBankowy(ObjApp.Db)
            lFrm.Show()
            lFrm.TxtNazwa.Text = "Rachunek wirtualny"
            lFrm.TxtSort.Text = "1"
            lFrm.ChkRachunkiWirt.Checked = True
            ' Twenty digits are the virtual account's own number; without the 26-digit main number
            ' OK stays off.
            lFrm.TxtNrRachunku.Text = "12345678901234567890"
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtNrRachunkuGl.Text = "12345678901234567890123456"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>
    ''' Both ends share one chart window: with the start picker still open, the end button takes it
    ''' over, and a pick then fills the end only.
    ''' </summary>
    <Fact>
    Public Sub PrintKartKontAll_APickFillsOnlyTheEndThatOpenedThePickerLast()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lItem As New CPrintKartKontAll
        Dim lFrm As New frmPrintKartKontAll
        Try
            lFrm.Item = lItem
            lFrm.Show()
            ' Clicking the start button and then the end button opens the one chart window twice;
            ' the later click must own the pick.
            lFrm.BtKontoOd.PerformClick()
            lFrm.BtKontoDo.PerformClick()
            Dim lKonto As New CKonto(ObjApp.Db) With {.Nr = 201}
            ' The chart window's protected OnPVFormEvent is invoked by reflection with an OK event
            ' carrying the account, just as a pick in that window raises it.
            GetType(frmBaseExplorer).GetMethod("OnPVFormEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ObjApp.FrmPlanKont, {ObjApp.FrmPlanKont, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lKonto)})
            ' The start stays empty, since the end button took the picker over.
            Assert.Null(lItem.KontoOd)
            Assert.Same(lKonto, lItem.KontoDo)
        Finally
            ' The chart window opened by the buttons is disposed too, so it does not carry into
            ' later tests.
            ObjApp.FrmPlanKont.Dispose()
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>The RZiS chooser opens on the stored variant and version and keeps them on OK.</summary>
    <Fact>
    Public Sub SFKrsWyborRZiS_KeepsTheStoredVariantAndVersion()
        ' Only the version is stored; the variant is expected to open as Porownawczy and be kept
        ' on OK.
        Dim lParams As New SFKrs_1_0.CSFKrsParams With {.WersjaRZiS = SFKrs_1_0.CSFKrsSprawozdanie.eWersjaRZiS.WersjaGo}
        Dim lFrm As New frmSFKrsWyborRZiS
        lFrm.Item = lParams
        Assert.Equal(DialogResult.OK, RunDialog(lFrm, Sub() lFrm.BtOk.PerformClick()))
        Assert.Equal(SFKrs_1_0.CSFKrsSprawozdanie.eWariantRZiS.Porownawczy, lParams.WariantRZiS)
        Assert.Equal(SFKrs_1_0.CSFKrsSprawozdanie.eWersjaRZiS.WersjaGo, lParams.WersjaRZiS)

        ' For a micro-entity report the variant is expected to be Uniwersalny.
        lParams = New SFKrs_1_0.CSFKrsParams With {.TypSprawozdania = SFKrs_1_0.CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro}
        lFrm = New frmSFKrsWyborRZiS
        lFrm.Item = lParams
        Assert.Equal(DialogResult.OK, RunDialog(lFrm, Sub() lFrm.BtOk.PerformClick()))
        Assert.Equal(SFKrs_1_0.CSFKrsSprawozdanie.eWariantRZiS.Uniwersalny, lParams.WariantRZiS)
    End Sub

    ''' <summary>An account picked in the chart window goes into the account column of the current row.</summary>
    <Fact>
    Public Sub Form1_PickedAccountFillsTheAccountColumn()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New Form1
        Try
            lFrm.Show()
            ' ShowPlanKont opens the chart window that the reflected OK event below answers.
            lFrm.ShowPlanKont()
            Dim lKonto As New CKonto(ObjApp.Db) With {.Nr = 201}
            Try
                GetType(frmBaseExplorer).GetMethod("OnPVFormEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ObjApp.FrmPlanKont, {ObjApp.FrmPlanKont, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lKonto)})
            Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is NotImplementedException
                ' Mono lacks DataGridTableStyle.BeginEdit, the last step, which opens the filled cell for editing.
            End Try
            ' Grd(0, 0) is the account column of the current, first row; it must hold the picked
            ' account's NrKonta.
            Assert.Equal(lKonto.NrKonta, lFrm.Grd(0, 0))
        Finally
            ObjApp.FrmPlanKont.Dispose()
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>Form1 opens with its account-entry grid shown, ready for entry.</summary>
    <Fact>
    Public Sub Form1_OpensWithTheAccountGridShown()
        Dim lFrm As New Form1
        Try
            lFrm.Show()
            Assert.True(lFrm.Grd.Visible)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>Saving a cash slip builds its text from the contractor, not from the line picked in the list.</summary>
    <Fact>
    Public Sub DokumentKasowy_SaveKeepsTheTextOffTheSelectedLine()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        ObjApp.CurrentUser.Config.Okres = New COkres
        ' The cash report is built while the user has a period, which is then cleared before the
        ' rest of the setup.
        Dim lRaport As New CRaportKasowy(ObjApp.Db) With {.Kasa = New CKasa(ObjApp.Db), .Okres = New COkres, .DataOd = New Date(2024, 3, 1), .DataDo = New Date(2024, 3, 31)}
        ' The CType selects the constructor taking a CBaseDbObject as parent.
        Dim lDok As New CDokumentKasowy(CType(lRaport, CBaseDbObject))
        ObjApp.CurrentUser.Config.Okres = Nothing
        lDok.TypDokumentuKasowego = New CTypDokumentuKasowego(ObjApp.Db)
        lDok.KontrahentNazwa = "Jan Kowalski"
        lDok.DataDokumentu = New Date(2024, 3, 10)
        lDok.Pozycje.Add(New CPozycjaDokumentuKasowego(lDok) With {.Tresc = "Za FV 12", .Kwota = 100})
        Dim lFrm As New frmDokumentKasowy
        Try
            lFrm.Item = lDok
            lFrm.Show()
            lFrm.CboTypDokumentu.Items.Add(New CListItem(0, "KP"))
            lFrm.CboTypDokumentu.SelectedIndex = 0
            ' Selecting the line shows its text, "Za FV 12", in TxtTresc; the save must not take
            ' it from there.
            lFrm.ListVPozycje.Items(0).Selected = True
            Assert.Equal("Za FV 12", lFrm.TxtTresc.Text)
            ' PVFillObject, the protected step that copies controls into the item, is invoked by
            ' reflection as a save would call it.
            GetType(frmDokumentKasowy).GetMethod("PVFillObject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lFrm, Nothing)
            ' The slip text is built from the document type's symbol, a space and the contractor
            ' name.
            Assert.Equal(lDok.TypDokumentuKasowego.Symbol & " Jan Kowalski", lDok.Tresc)
        Finally
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>A Sort in exponent notation within the five-character limit keeps OK off; saving it would overflow in PVFillObject.</summary>
    <Fact>
    Public Sub SposobZaplaty_RefusesASortInExponentNotationPastTheIntegerRange()
        Dim lFrm As New frmSposobZaplaty
        lFrm.Item = New CSposobZaplaty
        lFrm.Show()
        Try
            lFrm.TxtNazwa.Text = "Przelew"
            lFrm.CboFormaPlatnosci.SelectedIndex = 6
            ' "1e10" is four characters, within the five-character limit, but stands for
            ' 10000000000, above the Integer range.
            lFrm.TxtSort.Text = "1e10"
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.TxtSort.Text = "10"
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' <summary>A separate date range that ends before it starts keeps OK off instead of being saved on the item.</summary>
    <Fact>
    Public Sub SkladnikRozliczeniaDodPoz_RefusesAReversedDateRange()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        ObjApp.CurrentUser.Config.Okres = New COkres
        ' The settlement is built while the user has a period, then the period is cleared.
        Dim lRozliczenie As New CRozliczenie With {.DataOd = New Date(2024, 1, 1), .DataDo = New Date(2024, 12, 31)}
        ObjApp.CurrentUser.Config.Okres = Nothing
        Dim lSkladnik As New CSkladnikRozliczenia(lRozliczenie) With {.DataOd = New Date(2024, 1, 1), .DataDo = New Date(2024, 12, 31)}
        Dim lFrm As New frmSkladnikRozliczeniaDodPoz
        Try
            lFrm.Item = lSkladnik
            lFrm.Show()
            ' The VAT rate, unit, quantity mode and price are filled so that only the date range
            ' decides OK.
            lFrm.CboStawkaVat.Items.Add(New CListItem(1, "23%"))
            lFrm.CboStawkaVat.SelectedIndex = 0
            lFrm.CboJm.Items.Add(New CListItem(1, "szt"))
            lFrm.CboJm.SelectedIndex = 0
            lFrm.RbIloscJm.Checked = True
            lFrm.RbCenaWskazana.Checked = True
            lFrm.TxtCena.Text = "10"
            lFrm.ChkInnaDataOdDo.Checked = True
            lFrm.DtDataOd.Value = New Date(2024, 6, 1)
            ' An end of 1 May before a start of 1 June is reversed and must keep OK off; 1 July
            ' makes the range valid.
            lFrm.DtDataDo.Value = New Date(2024, 5, 1)
            Assert.False(lFrm.BtOk.Enabled)
            lFrm.DtDataDo.Value = New Date(2024, 7, 1)
            Assert.True(lFrm.BtOk.Enabled)
        Finally
            lFrm.Dispose()
            ObjApp.Db = lDbOld
        End Try
    End Sub

    ''' <summary>A stored estate, property, building and document type are the entries selected when the filter opens.</summary>
    <Fact>
    Public Sub PrintCrossDokCzSklInd_OpensOnTheStoredCriteria()
        Dim lAppOld As CApp = ObjApp
        ' A fresh app with an empty CDb holds only the lists filled below.
        MdlMain.ObjApp = New CApp
        ObjApp.Db = New CDb
        Dim lFrm As New frmPrintCrossDokCzSklInd
        Try
            ' Each list gets the Ids 1 and 2; a list that is not empty is not read from the database.
            Dim lFill = Sub(lField As String, lColl As CBaseDbCollection, lItem1 As CBaseDbObject, lItem2 As CBaseDbObject)
                            ' Both entries get Ids 1 and 2, are added, and the filled collection
                            ' is stored in the app's private field by reflection.
                            lItem1.Id = 1
                            lItem2.Id = 2
                            lColl.Add(lItem1)
                            lColl.Add(lItem2)
                            GetType(CApp).GetField(lField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(ObjApp, lColl)
                        End Sub
            lFill("mvarOsiedlaAll", New COsiedlaMain(ObjApp.Db), New COsiedle(ObjApp.Db), New COsiedle(ObjApp.Db))
            lFill("mvarNieruchomosciAll", New CNieruchomosciMain(ObjApp.Db), New CNieruchomosc(ObjApp.Db), New CNieruchomosc(ObjApp.Db))
            lFill("mvarBudynkiAll", New CBudynkiAll(ObjApp.Db), New CBudynek(ObjApp.Db), New CBudynek(ObjApp.Db))
            lFill("mvarTypyDokumentowCzynszowych", New CTypyDokumentowCzynszowych(ObjApp.Db), New CTypDokumentuCzynszowego(ObjApp.Db), New CTypDokumentuCzynszowego(ObjApp.Db))
            ' The stored criteria are new objects with Id 2, not the list entries themselves, so
            ' each list must find its entry by Id.
            lFrm.Item = New CFiltrCrossDokCzSklInd With {.Osiedle = New COsiedle(ObjApp.Db) With {.Id = 2}, .Nieruchomosc = New CNieruchomosc(ObjApp.Db) With {.Id = 2},
                                                        .Budynek = New CBudynek(ObjApp.Db) With {.Id = 2}, .TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(ObjApp.Db) With {.Id = 2}}
            lFrm.Show()
            For Each lCbo As ComboBox In {lFrm.CboOsiedle, lFrm.CboNieruchomosc, lFrm.CboBudynek, lFrm.CboTypDokumentuCzynszowego}
                ' Each list must open with the entry of Id 2 selected, not the first one.
                Assert.Equal(2, CType(lCbo.SelectedItem, CListItem).Id)
            Next
        Finally
            lFrm.Dispose()
            ' The original app is restored, so later tests of the collection see it again.
            MdlMain.ObjApp = lAppOld
        End Try
    End Sub

End Class
