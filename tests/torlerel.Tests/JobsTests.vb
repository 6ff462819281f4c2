Imports Xunit

''' <summary>
''' Jobs that run without SQL Server, on the application state DataTestApp opens (no
''' server: the program's queries come back empty).
''' </summary>
<Collection("App")>
Public Class JobsTests
    Implements IDisposable

    Private ReadOnly mvarPrevCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly mvarApp As CApp = DataTestApp.OpenApp()

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each lFrm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Assembly Is GetType(CApp).Assembly).ToList()
            lFrm.Dispose()
        Next
        Threading.Thread.CurrentThread.CurrentCulture = mvarPrevCulture
    End Sub

    ''' <summary>Dodaj on the defects list under a building opens one new defect window per click.</summary>
    <Fact>
    Public Sub ZasobyTech_ToolbarNewOpensOneDefectForm()
        ' One estate with one building, put in place of CZasobyTech's read of tbOsiedla and tbBudynki.
        Dim lZasoby As New CZasobyTech(mvarApp.Db)
        Dim lOsiedle As New COsiedle With {.Nazwa = "Osiedle Zielone"}
        lOsiedle.Budynki.Add(New CBudynek With {.Nazwa = "Budynek 1"})
        For Each lStrField As String In {"mvarOsiedla", "mvarNieruchomosci"}
            Dim lColl As CBaseDbCollection = GetType(CZasobyTech).GetField(lStrField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lZasoby)
            lColl.FillFromXmlNode(New Xml.XmlDocument().CreateElement("x"))
            If lStrField = "mvarOsiedla" Then lColl.Add(lOsiedle)
        Next
        Dim lFrm As New frmZasobyTech
        lFrm.Item = lZasoby
        lFrm.Show()
        lFrm.TreeV.SelectedNode = lFrm.TreeV.Nodes(0).Nodes(0).Nodes(0)

        ' Clicked with the mouse (Mono's PerformClick skips the tool strip's ItemClicked).
        Dim lPt As Point = lFrm.TBarBtNew.Bounds.Location + New Size(3, 3)
        For Each lStrOn As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            GetType(ToolStrip).GetMethod(lStrOn, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lFrm.TBar, {New MouseEventArgs(MouseButtons.Left, 1, lPt.X, lPt.Y, 0)})
        Next

        Assert.Single(Application.OpenForms.OfType(Of frmUsterka))
        Assert.Equal({"NEW", "OPEN", "DELETE"}, {lFrm.TBarBtNew.Tag, lFrm.TBarBtOpen.Tag, lFrm.TBarBtDelete.Tag})
    End Sub

    ''' <summary>A user holding TypyMiernikow, the role the menu checks, may view the list (not Id = -1).</summary>
    <Fact>
    Public Sub TypyMiernikow_ListFollowsTheRoleTheMenuChecks()
        Dim lRole As New CUserSecurityRole With {.SecurityRole = New CSecurityRole(CSecurityRoles.eRoleValue.TypyMiernikow, "Typy mierników", ""), .AllowView = CApp.YesNo.Yes}
        mvarApp.CurrentUser.SecurityRoles.Add(lRole)

        Assert.True(mvarApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.TypyMiernikow, CUserSecurityRole.eRoleType.Any))
        Assert.True(mvarApp.fTypyMiernikow.FiltrSecurity().AllowView)
    End Sub

    ''' <summary>Notatnik odczytów: a record read last December opens after the system date has moved into the new year.</summary>
    <Fact>
    Public Sub Odczyt_RecordOfThePreviousYearOpens()
        mvarApp.CurrentUser.Config.DataSystemowa = New Date(2025, 1, 10)
        Dim lOdczyt As New COdczyt(mvarApp.Db) With {.Nazwa = "Woda grudzień", .DataOdczytu = New Date(2024, 12, 31), .DataOd = New Date(2024, 12, 1), .DataDo = New Date(2024, 12, 31)}
        Dim lFrm As New frmOdczyt
        lFrm.Item = lOdczyt
        lFrm.Show()

        Assert.Equal(New Date(2024, 12, 31), lFrm.DtDataOdczytu.Value.Date)
    End Sub

    <Fact>
    Public Sub FormatyWbCsv_MenuOffersExportToFile()
        Dim lFrm As FrmFormatyWbCsv = mvarApp.FrmFormatyWbCsv
        lFrm.Show()

        Dim lItem As ToolStripItem = lFrm.ListV.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) "EXPORT_TO_FILE".Equals(i.Tag))
        Assert.Equal("Eksportuj format do pliku", lItem.Text)
    End Sub

    ''' <summary>Słowniki: an edited entry of an accounts dictionary keeps its number and name in their columns.</summary>
    <Fact>
    Public Sub PozycjeSlownikow_EditedAccountEntryKeepsColumns()
        Dim lSlownik As New CSlownik(mvarApp.Db) With {.Typ = CSlownik.eTypSlownika.KontaKsiegowe}
        Dim lPozycja As New CPozycjaSlownika(mvarApp.Db, lSlownik) With {.NrWSlowniku = 12, .Nazwa = "Czynsz"}
        Dim lFrm As New frmPozycjeSlownikow
        Dim lItem As New ListViewItem("    12")
        lItem.SubItems.Add("Czynsz")

        GetType(frmPozycjeSlownikow).GetMethod("PVFillListVItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(ListViewItem), GetType(CBaseDbObject)}, Nothing).Invoke(lFrm, {lItem, lPozycja})

        Assert.Equal({"12", "Czynsz"}, lItem.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(i) i.Text.Trim()).ToArray())
    End Sub

    ''' <summary>Ustawienia dokumentów zewnętrznych: Utwórz bazę danych comes back once a cleared field is typed in again.</summary>
    <Fact>
    Public Sub DokZewnCfg_CreateDatabaseComesBackWhenTheInputIsFixed()
        With mvarApp.LicenseOwner
            .DokZewn = CApp.YesNo.Yes
            .DokZewnComputerName = "SERWER"
            .DokZewnUserName = "ksiegowa"
        End With
        Dim lFrm As New frmDokZewnCfg
        lFrm.Show()
        Assert.True(lFrm.BtCreateDatabase.Enabled)

        lFrm.TxtDokZewnUserName.Text = ""
        Assert.False(lFrm.BtCreateDatabase.Enabled)
        lFrm.TxtDokZewnUserName.Text = "ksiegowa"
        Assert.True(lFrm.BtCreateDatabase.Enabled)
    End Sub

    ''' <summary>Rodzaj dokumentu magazynowego: with the register box ticked, a type change that empties the kind keeps OK off.</summary>
    <Fact>
    Public Sub RodzajDokumentuMagazynowego_TypeChangeWithRegisterTickedKeepsOkOff()
        Dim lFrm As New frmRodzajDokumentuMagazynowego
        lFrm.Item = New CRodzajDokumentuMagazynowego(mvarApp.Db)
        lFrm.Show()
        lFrm.TxtSymbol.Text = "PZ"
        lFrm.TxtNazwa.Text = "Przyjęcie"
        lFrm.TxtSort.Text = "1"
        lFrm.ChkRejestrdokumentow.Checked = True

        lFrm.CboTyp.SelectedIndex = 1

        Assert.Null(lFrm.CboRodzajDok.SelectedItem)
        Assert.False(lFrm.BtOk.Enabled)
    End Sub

    ''' <summary>Kartoteka konta: a sum whose query fails (no server) is not shown as a zero balance.</summary>
    <Fact>
    Public Sub InfoKonta_FailedQueryIsNoZeroBalance()
        Dim lOkres As New COkres With {.Rok = 2026, .Miesiac = 3}
        Dim lInfo As New CInfoKonta(New CKonto(mvarApp.Db), lOkres, lOkres)

        Assert.Throws(Of DataException)(Function() lInfo.Saldo())
    End Sub

    ''' <summary>Dokument OT: a plot put on "Nie amortyzuj", a method with no write-offs, can be saved (OK on).</summary>
    <Fact>
    Public Sub DokumentSTOT_MethodWithoutWriteOffsLetsOkOn()
        mvarApp.CurrentUser.Config.Okres = New COkres ' a new document starts in the user's period
        Dim lDok As New CDokumentST(mvarApp.Db) With {.RodzajDokumentuST = New CRodzajDokumentuST(mvarApp.Db), .Okres = New COkres With {.Rok = 2024, .Miesiac = 3}, .DataDokumentu = New Date(2024, 3, 15), .DataZdarzenia = New Date(2024, 3, 1)}
        With lDok.SrodekTrwaly
            .Nazwa = "Działka"
            .DataNabycia = New Date(2024, 3, 1)
            .DataPrzDoUzytk = New Date(2024, 3, 1)
            .DataRozpAmort = New Date(2024, 4, 1)
            .NrDokNabycia = "AN 12/2024"
            .NrInwentarzowy = "G-1"
            .SymbolKST = "0"
            .NrFabryczny = "-"
            .Dostawca = New CPozycjaSlownika(mvarApp.Db)
        End With
        lDok.WrPoczPod = 50000
        ' The periods, put in place of CApp's read of tbOkresy.
        Dim lOkresy As New COkresy(mvarApp.Db)
        lOkresy.FillFromXmlNode(New Xml.XmlDocument().CreateElement("x"))
        lOkresy.Add(lDok.Okres)
        GetType(CApp).GetField("mvarOkresy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(mvarApp, lOkresy)
        ' The method the form caches; its Id 0 matches the entry picked below, so it is not read from the server.
        Dim lMetoda As New CMetodaAmortyzacjiST(mvarApp.Db) With {.Rola = CMetodaAmortyzacjiST.ERola.Brak}
        Dim lFrm As New FrmDokumentSTOT
        GetType(FrmDokumentSTOT).GetField("TmpMetodaAmortyzacji", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lFrm, lMetoda)
        lFrm.Item = lDok
        lFrm.Show()
        ' No server: the dictionary combos come back empty, so each gets the entry a user would pick.
        For Each lCbo As ComboBox In {lFrm.CboOkres, lFrm.CboSposobNabycia, lFrm.CboPodgrupaST, lFrm.CboMiejsceUzytkowania, lFrm.CboMetodaAmortyzacji}
            If lCbo.Items.Count = 0 Then lCbo.Items.Add(New CListItem(lMetoda.Id, lCbo.Name))
            lCbo.SelectedIndex = 0
        Next

        Assert.True(lFrm.BtOk.Enabled)
    End Sub

    ''' <summary>Faktura korygująca: a second product picked while a line editor is open opens no second editor over the first.</summary>
    <Fact>
    Public Sub DokumentSprzedazyKorekta_PickWhileEditorOpenKeepsTheEditor()
        Dim lFrm As New frmDokumentSprzedazyKorekta
        lFrm.PVSetItem(New CDokumentSprzedazy(mvarApp.Db) With {.RodzajDokumentu = New CRodzajDokumentuSprzedazy(mvarApp.Db)})
        Dim lPick As Reflection.MethodInfo = GetType(frmDokumentSprzedazyKorekta).GetMethod("fTowary_PVFormEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        For lInt As Integer = 1 To 2
            lPick.Invoke(lFrm, {Nothing, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, New CTowar(mvarApp.Db))})
        Next

        Assert.Single(Application.OpenForms.OfType(Of frmPozycjaDokumentuSprzedazyKorekta))
    End Sub

    ''' <summary>Faktura: Edycja pressed again while the line editor is open opens no second editor over the first.</summary>
    <Fact>
    Public Sub DokumentSprzedazy_EditWhileEditorOpenKeepsTheEditor()
        Dim lDok As New CDokumentSprzedazy(mvarApp.Db) With {.RodzajDokumentu = New CRodzajDokumentuSprzedazy(mvarApp.Db), .Magazyn = New CMagazyn(mvarApp.Db)}
        lDok.Pozycje.Add(New CPozycjaDokumentuSprzedazy(lDok) With {.Towar = New CTowar(mvarApp.Db), .Jm = New CJm(mvarApp.Db), .StawkaVat = New CStawkaVat(mvarApp.Db)})
        Dim lFrm As New frmDokumentSprzedazy
        lFrm.PVSetItem(lDok)
        Dim lHandle As IntPtr = lFrm.ListVPozycje.Handle
        lFrm.ListVPozycje.Items.Add("1").Selected = True
        Dim lClick As Reflection.MethodInfo = GetType(frmDokumentSprzedazy).GetMethod("ButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        For lInt As Integer = 1 To 2
            lClick.Invoke(lFrm, {"OPENTOWAR"})
        Next

        Assert.Single(Application.OpenForms.OfType(Of frmPozycjaDokumentuSprzedazy))
    End Sub

End Class
