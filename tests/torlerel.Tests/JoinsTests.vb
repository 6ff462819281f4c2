Imports Xunit

' Jobs followed from their menu command to what they produce, without SQL Server: the
' application state of DataTestApp, forms run as their callers run them.
<Collection("App")>
Public Class JoinsTests
    Implements IDisposable

    Private ReadOnly mvarPrevApp As CApp = MdlMain.ObjApp
    Private ReadOnly mvarPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly mvarApp As CApp = DataTestApp.OpenApp()

    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.ObjApp = mvarPrevApp
        Threading.Thread.CurrentThread.CurrentCulture = mvarPrevCulture
    End Sub

    ' POLECENIAZAPLATY, all ewidencje: the bank's ewidencje are found among the licence owner's by symbol.
    <Fact>
    Public Sub BankEwidencjeFoundBySymbol()
        Dim lEwidencja As New CEwidencja(mvarApp.Db) With {.Symbol = "EWIDENCJA001"}
        mvarApp.LicenseOwner.Ewidencje.Add(lEwidencja)
        Dim lBank As New CBank
        lBank.Ewidencje.Add(New CEwidencjaBanku With {.SymbolEwidencji = "EWIDENCJA001"})

        Assert.Same(lEwidencja, Assert.Single(lBank.GetCollEwidencjeOryg()))
    End Sub

    ' DOKUMENTYVAT > JPK_VAT: Generuj (BtGeneruj_Click) first takes the dialog into the params by
    ' PVFillObject, then hands the params' KodUrzedu to the file header (the rest needs SQL Server).
    <Fact>
    Public Sub JpkV7TypedOfficeCodeReachesTheParams()
        Dim lParams As New CJpkV7Params
        Using lFrm As New frmJpkV7Params
            lFrm.Item = lParams
            lFrm.Show()
            lFrm.TxtKodUrzedu.Text = "1471"
            GetType(frmJpkV7Params).GetMethod("PVFillObject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lFrm, Nothing)
        End Using

        Assert.Equal("1471", lParams.KodUrzedu)
    End Sub

    ' An interest note in a ledger ewidencja is booked to the account's interest income account.
    <Fact>
    Public Sub InterestNoteInLedgerTakesTheInterestAccount()
        mvarApp.CurrentUser.Config.Okres = New COkres
        Dim lNota As New CDokumentOdsetkowyKs(mvarApp.Db)
        lNota.Konto.NrKontaMaOdsetek = "750-01"

        Dim lParams As New CParametryKsiegowaniaNoty(lNota, lNota.Okres, mvarApp.Ewidencja.TypEwidencji)

        Assert.Equal("750-01", lParams.NrKonta)
    End Sub

    ' KSeF FA(3) of a sales invoice paid by transfer: the seller's account, without a description.
    ' The invoice is Fa3ExportTests' own; its app is ObjApp while it lives.
    <Fact>
    Public Sub Fa3TransferInvoiceHasNoAccountDescription()
        Using lFa3 As New Fa3ExportTests
            Dim lDok As CDokumentSprzedazy = lFa3.NewFaktura()
            lDok.SposobZaplaty.FormaPlatnosci = CSposobZaplaty.EFormaPlatnosci.Przelew
            lDok.RachunekBankowy = New CRachunekBankowy(ObjApp.Db) With {.Nazwa = "Rachunek główny"}
            lDok.NrRachunkuBankowego = " 61109010140000071219812874 "
            lDok.NazwaBanku = "Bank Testowy"

            Dim lRet As CRet = lDok.CreateFa3XmlHtmlAndValidate(ObjApp)

            Assert.True(lRet.BResult, lRet.Description)
            Dim lXml As XDocument = XDocument.Parse(lDok.Xml)
            Dim lNs As XNamespace = lXml.Root.Name.Namespace
            Dim lRachunek As XElement = lXml.Descendants(lNs + "RachunekBankowy").Single()
            Assert.Equal("61109010140000071219812874", lRachunek.Element(lNs + "NrRB").Value)
            Assert.Equal("Bank Testowy", lRachunek.Element(lNs + "NazwaBanku").Value)
            Assert.Empty(lRachunek.Elements(lNs + "OpisRachunku"))
        End Using
    End Sub

    ' ŚRODKI TRWAŁE filter: Dostawca opens a dictionary window of its own, not the one of Słowniki.
    <Fact>
    Public Sub FixedAssetFilterOpensItsOwnSupplierWindow()
        Dim lShared As frmPozycjeSlownikow = mvarApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci)
        Dim lFrm As New FrmFiltrSrodkiTrwale
        Try
            lShared.Show()
            lFrm.PVSetItem(New CFiltrSrodkiTrwale(Today, New COkres, mvarApp.Db))
            lFrm.Show()
            lFrm.ChkDostawca.Checked = True
            lFrm.BtDostawca.PerformClick()

            Dim lOwn As frmPozycjeSlownikow = Application.OpenForms.OfType(Of frmPozycjeSlownikow).Single(Function(f) f IsNot lShared)
            Assert.Equal(CSlownik.eTypSlownika.Kontrahenci, lOwn.TypSlownika)
            lOwn.Close()
            Assert.False(lShared.IsDisposed)
        Finally
            lFrm.Dispose()
            lShared.Dispose()
        End Try
    End Sub

    ' USERS: a user who saves their own record keeps the session's period and system date. The list
    ' passes the item form's FORM_EVENT_UPD_ITEM on as its own PVFormEvent (RaisePVFormEvent here).
    <Fact>
    Public Sub UserSavingOwnRecordKeepsTheSessionPeriod()
        Dim lOkres As New COkres
        mvarApp.Db.CurrentUser = New CUser With {.Id = 7}
        mvarApp.CurrentUser.Config.Okres = lOkres
        mvarApp.CurrentUser.Config.DataSystemowa = #3/15/2025#
        Dim lSaved As New CUser With {.Id = 7}

        Using lFrm As New frmUsers
            lFrm.RaisePVFormEvent(lFrm, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM, lSaved))
        End Using

        Assert.Same(lSaved, mvarApp.CurrentUser)
        Assert.Same(lOkres, mvarApp.CurrentUser.Config.Okres)
        Assert.Equal(#3/15/2025#, mvarApp.CurrentUser.Config.DataSystemowa)
    End Sub

End Class
