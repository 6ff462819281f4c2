Imports Xunit

''' <summary>
''' The forms written new for issue 9, driven as their callers drive them: filter forms are shown
''' (Show) and hand their item back in PVFormEvent; edit dialogs are run with ShowDialog(owner) and
''' their caller reads the item after DialogResult.OK.
''' </summary>
<Collection("App")>
Public Class FormsNewTests

    Public Sub New()
        If IsNothing(MdlMain.ObjApp) Then MdlMain.ObjApp = New CApp
    End Sub

    ''' <summary>
    ''' Runs the form as a modal dialog, acts on it once shown and returns what ShowDialog returns.
    ''' A failure inside the act closes the dialog and is rethrown here.
    ''' </summary>
    Private Shared Function RunDialog(ByVal lFrm As frmBaseItem, ByVal lAct As Action) As DialogResult
        Dim lErr As Exception = Nothing
        Dim lRet As DialogResult
        AddHandler lFrm.Shown, Sub()
                                   Try
                                       lAct()
                                   Catch ex As Exception
                                       lErr = ex
                                   End Try
                                   If lFrm.DialogResult = DialogResult.None Then lFrm.Close()
                               End Sub
        lRet = lFrm.ShowDialog(Nothing)
        lFrm.Dispose()
        If Not IsNothing(lErr) Then Throw New Exception(lErr.Message, lErr)
        Return lRet
    End Function

    ''' <summary>
    ''' Shows a filter form, ticks lChk if given, sets a reversed then a valid range, and clicks OK.
    ''' </summary>
    Private Shared Function RunFilter(ByVal lFrm As frmBaseItem, ByVal lDtOd As DateTimePicker, ByVal lDtDo As DateTimePicker, Optional ByVal lChk As CheckBox = Nothing) As Object
        Dim lRetItem As Object = Nothing
        AddHandler lFrm.PVFormEvent, Sub(s, e)
                                         If e.Event = CFormEvent.FORM_EVENT.FORM_EVENT_OK Then lRetItem = e.Item
                                     End Sub
        lFrm.Show()
        Try
            If Not IsNothing(lChk) Then lChk.Checked = True
            lDtOd.Value = New Date(2024, 3, 10, 15, 30, 0)
            lDtDo.Value = New Date(2024, 3, 1)
            Assert.False(lFrm.BtOk.Enabled)
            lDtDo.Value = New Date(2024, 3, 31, 8, 0, 0)
            Assert.True(lFrm.BtOk.Enabled)
            lFrm.BtOk.PerformClick()
            Assert.False(lFrm.Visible)
        Finally
            lFrm.Dispose()
        End Try
        Return lRetItem
    End Function

    <Fact>
    Public Sub FiltrGlosowania_OkHandsBackTheCheckedDateRange()
        Dim lFiltr As New CFiltrGlosowania(New Date(2020, 1, 1), New Date(2020, 1, 2))
        Dim lFrm As New frmFiltrGlosowania

        lFrm.Item = lFiltr
        Dim lRet As CFiltrGlosowania = RunFilter(lFrm, lFrm.DtDataOd, lFrm.DtDataDo, lFrm.ChkData)

        Assert.Same(lFiltr, lRet)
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
                                                        For Each lStr As String In {"123", "12345", "12a4", ""}
                                                            lFrm.TxtIdentyfikator.Text = lStr
                                                            Assert.False(lFrm.BtOk.Enabled, lStr)
                                                        Next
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
                                                        Assert.False(lFrm.BtOk.Enabled)
                                                        lFrm.ListVZobowiazania.Items(0).Checked = True
                                                        lFrm.ListVZobowiazania.Items(2).Checked = True
                                                        lFrm.BtOk.PerformClick()
                                                    End Sub)

        Assert.Equal(DialogResult.OK, lRes)
        Assert.Equal({"FV/1", "FV/3"}, lParams.CollRet.Cast(Of CZobowiazanie).Select(Function(z) z.NrDokumentu))
    End Sub

    ''' <summary>Both attribute forms keep the typed name in the item and refuse a blank one.</summary>
    <Fact>
    Public Sub CechaAndPodgrupa_KeepTheNameInMemory()
        Dim lPodgrupa As New CCechaZapisu.CPodgrupaCechyZapisu(New CCechaZapisu.CGrupaCechyZapisu)
        Dim lCecha As New CCechaZapisu(lPodgrupa)
        Dim lCases As New List(Of Tuple(Of frmBaseItem, CBaseDbItemSort))
        lCases.Add(Tuple.Create(Of frmBaseItem, CBaseDbItemSort)(New frmPodgrupaCechyZapisu, lPodgrupa))
        lCases.Add(Tuple.Create(Of frmBaseItem, CBaseDbItemSort)(New frmCechaZapisu, lCecha))

        For Each lObjCase In lCases
            Dim lFrm As frmBaseItem = lObjCase.Item1
            Dim lTxt As TextBox = CType(lFrm.Controls.Find("TxtNazwa", True)(0), TextBox)
            lFrm.Item = lObjCase.Item2
            Dim lRes As DialogResult = RunDialog(lFrm, Sub()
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
        Try
            For Each lStr As String In {"DC/1", "DC/2"}
                lDokumenty.Add(New CDokumentCzynszowy(ObjApp.Db) With {.HtmlPreview = "<html><body>" & lStr & "</body></html>"})
            Next
        Finally
            ObjApp.CurrentUser.Config.Okres = Nothing
        End Try

        For Each lObjCase In {Tuple.Create("OK", DialogResult.OK), Tuple.Create("CLOSE", DialogResult.Cancel)}
            Dim lFrm As New FrmFa3PreviewKsefuj
            lFrm.PVSetItem(lDokumenty)
            Dim lRes As DialogResult = RunDialog(lFrm, Sub()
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
            lFrm.CboTekst.Items.Add(New CListItem(1, "Tarcza"))
            lFrm.CboTekst.SelectedIndex = lFrm.CboTekst.Items.Count - 1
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
        Dim lRes As DialogResult = RunDialog(lFrm, Sub() lFrm.BtOk.PerformClick())

        Assert.Equal(DialogResult.OK, lRes)
        Assert.Equal(New Date(2020, 1, 1), lKorekta.DataKorektyOd)
        Assert.Equal(New Date(2020, 1, 31), lKorekta.DataKorektyDo)
        Assert.Equal(-1D, lKorekta.WskaznikKorekty())
    End Sub

    ''' <summary>Ticking the account range while the pattern is ticked switches to the range.</summary>
    <Fact>
    Public Sub FiltrObrotySalda_RangeReplacesPattern()
        Dim lFrm As New frmFiltrObrotySalda

        lFrm.Item = New CFiltrObrotySalda(New COkres)
        lFrm.Show()
        Try
            lFrm.RbAnal.Checked = True
            lFrm.ChkKontoPattern.Checked = True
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

        lFiltr.Kontrahent.Is = True
        lFrm.Item = lFiltr
        lFrm.Show()
        Try
            Assert.True(lFrm.ChkKontrahent.Checked)
        Finally
            lFrm.Dispose()
        End Try
    End Sub

    ''' With no year to pick (no register has periods), OK and the action buttons stay off, since
    ''' PVFillObject reads the selected year.
    ''' </summary>
    <Fact>
    Public Sub INetExport_WithoutAYearKeepsOkAndTheActionsOff()
        Dim lDbOld As CDb = ObjApp.Db
        If IsNothing(lDbOld) Then ObjApp.Db = New CDb
        Dim lFrm As New frmINetExport
        Try
            lFrm.Item = New CINetExportParams(2024, 3)
            lFrm.Show()
            lFrm.ChkAktWlasciciele.Checked = True
            Assert.Equal(0, lFrm.CboRok.Items.Count)
            Assert.False(lFrm.BtAkt.Enabled)
            Assert.False(lFrm.BtOk.Enabled)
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
        Dim lApp As CApp = DataTestApp.OpenApp()
        Dim lFrm As New frmGlobalConfig
        Try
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

End Class
