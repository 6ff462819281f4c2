' Exposes the ledger's reference collections as lazy properties of CApp. Each getter builds its
' collection on Me.Db the first time it is read, keeps it in a backing field, and returns that
' same instance to every later caller. Most getters also call FillCollection(False) whenever the
' collection reports Filled as False, so clearing that flag makes the next read reload from the
' database; Okresy and OkresyOtwarte instead fill only once, at creation. LicenseOwner and
' Ewidencja pass straight through to MainConfig and Db. Two query methods read tables directly:
' GetKontoVat resolves the VAT ledger account for a rate, and GetFolderPrzesylekEmail finds the
' first email folder for a context.
Partial Public Class CApp

    Friend ReadOnly Property LicenseOwner() As CLicenseOwner
        Get
            ' Goes through MainConfig, whose getter creates a CMainConfig on first access, so
            ' reading the license owner also initialises the main configuration when nothing has
            ' done so yet.
            LicenseOwner = Me.MainConfig.LicenseOwner
        End Get
    End Property

    Friend ReadOnly Property Ewidencja() As CEwidencja
        Get
            ' Not cached here: every read asks Db, so the result follows whatever ledger Db holds
            ' at that moment; CheckDefaultValues branches on its TypEwidencji.
            Ewidencja = Me.Db.Ewidencja
        End Get
    End Property

    Friend ReadOnly Property Okresy() As COkresy
        Get
            ' Unlike the collection getters below, there is no Filled check: the collection is
            ' filled once when it is created, and later reads return the cached instance without
            ' reloading.
            If IsNothing(mvarOkresy) Then
                mvarOkresy = New COkresy(Me.Db)
                mvarOkresy.FillCollection(False)
            End If
            Okresy = mvarOkresy
        End Get
    End Property

    Friend ReadOnly Property OkresyOtwarte() As COkresyOtwarte
        Get
            ' Same create-and-fill-once rule as Okresy, with its own backing field, so the two
            ' caches are loaded independently of each other.
            If IsNothing(mvarOkresyOtwarte) Then
                mvarOkresyOtwarte = New COkresyOtwarte(Me.Db)
                mvarOkresyOtwarte.FillCollection(False)
            End If
            OkresyOtwarte = mvarOkresyOtwarte
        End Get
    End Property

#Region "Kolekcje"

    Friend Property SecurityRoles() As CSecurityRoles
        Get
            ' Creation and filling are separate checks, so an instance that already exists but is
            ' unfilled, such as one assigned through the setter, is filled on the next read rather
            ' than replaced.
            If IsNothing(mvarSecurityRoles) Then
                mvarSecurityRoles = New CSecurityRoles(Me.Db)
            End If
            If Not mvarSecurityRoles.Filled Then
                mvarSecurityRoles.FillCollection(False)
            End If
            SecurityRoles = mvarSecurityRoles
        End Get
        Set(ByVal value As CSecurityRoles)
            ' Replaces the cache directly; assigning Nothing makes the next Get build and fill a
            ' new CSecurityRoles from Db. This is the only collection property in this file with a
            ' setter.
            mvarSecurityRoles = value
        End Set
    End Property

    ''' <summary>
    ''' From here on every property repeats the SecurityRoles getter without a setter: the instance
    ''' lives as long as this CApp object, and all callers share it, so changes made through one
    ''' caller are visible to every other.
    ''' </summary>
    Friend ReadOnly Property RodzajeOdsetek() As CRodzajeOdsetek
        Get
            If IsNothing(mvarRodzajeOdsetek) Then
                mvarRodzajeOdsetek = New CRodzajeOdsetek(Me.Db)
            End If
            If Not mvarRodzajeOdsetek.Filled Then
                mvarRodzajeOdsetek.FillCollection(False)
            End If
            RodzajeOdsetek = mvarRodzajeOdsetek
        End Get
    End Property

    Friend ReadOnly Property TypyVat() As CTypyVat
        Get
            If IsNothing(mvarTypyVat) Then
                mvarTypyVat = New CTypyVat(Me.Db)
            End If
            If Not mvarTypyVat.Filled Then
                mvarTypyVat.FillCollection(False)
            End If
            TypyVat = mvarTypyVat
        End Get
    End Property

    Friend ReadOnly Property StawkiVat() As CStawkiVat
        Get
            If IsNothing(mvarStawkiVat) Then
                mvarStawkiVat = New CStawkiVat(Me.Db)
            End If
            If Not mvarStawkiVat.Filled Then
                mvarStawkiVat.FillCollection(False)
            End If
            StawkiVat = mvarStawkiVat
        End Get
    End Property

    Friend ReadOnly Property OsiedlaAll() As COsiedlaMain
        Get
            If IsNothing(mvarOsiedlaAll) Then
                mvarOsiedlaAll = New COsiedlaMain(Me.Db)
            End If
            If Not mvarOsiedlaAll.Filled Then
                mvarOsiedlaAll.FillCollection(False)
            End If
            OsiedlaAll = mvarOsiedlaAll
        End Get
    End Property

    Friend ReadOnly Property BudynkiAll() As CBudynkiAll
        Get
            If IsNothing(mvarBudynkiAll) Then
                mvarBudynkiAll = New CBudynkiAll(Me.Db)
            End If
            If Not mvarBudynkiAll.Filled Then
                mvarBudynkiAll.FillCollection(False)
            End If
            BudynkiAll = mvarBudynkiAll
        End Get
    End Property

    Friend ReadOnly Property NieruchomosciAll() As CNieruchomosciMain
        Get
            If IsNothing(mvarNieruchomosciAll) Then
                mvarNieruchomosciAll = New CNieruchomosciMain(Me.Db)
            End If
            If Not mvarNieruchomosciAll.Filled Then
                mvarNieruchomosciAll.FillCollection(False)
            End If
            NieruchomosciAll = mvarNieruchomosciAll
        End Get
    End Property

    Friend ReadOnly Property TypyLokali() As CTypyLokali
        Get
            If IsNothing(mvarTypyLokali) Then
                mvarTypyLokali = New CTypyLokali(Me.Db)
            End If
            If Not mvarTypyLokali.Filled Then
                mvarTypyLokali.FillCollection(False)
            End If
            TypyLokali = mvarTypyLokali
        End Get
    End Property

    Friend ReadOnly Property Users() As CUsers
        Get
            If IsNothing(mvarUsers) Then
                mvarUsers = New CUsers(Me.Db)
            End If
            If Not mvarUsers.Filled Then
                mvarUsers.FillCollection(False)
            End If
            Users = mvarUsers
        End Get
    End Property

    Friend ReadOnly Property JednostkiMiar() As CJednostkiMiar
        Get
            If IsNothing(mvarJednostkiMiar) Then
                mvarJednostkiMiar = New CJednostkiMiar(Me.Db)
            End If
            If Not mvarJednostkiMiar.Filled Then
                mvarJednostkiMiar.FillCollection(False)
            End If
            JednostkiMiar = mvarJednostkiMiar
        End Get
    End Property

    ''' <summary>
    ''' FillCboRachunkiBankowe does not use this cache; it queries tbRachunkiBankowe on every call,
    ''' so a combo box and this collection can differ until the collection is refilled.
    ''' </summary>
    Friend ReadOnly Property RachunkiBankowe() As CRachunkiBankowe
        Get
            If IsNothing(mvarRachunkiBankowe) Then
                mvarRachunkiBankowe = New CRachunkiBankowe(Me.Db)
            End If
            If Not mvarRachunkiBankowe.Filled Then
                mvarRachunkiBankowe.FillCollection(False)
            End If
            RachunkiBankowe = mvarRachunkiBankowe
        End Get
    End Property

    ''' <summary>
    ''' CheckDefaultValues creates CTypKontaPoza defaults only for ledgers whose type is not Ksiegi.
    ''' </summary>
    Friend ReadOnly Property TypyKontPoza() As CTypyKontPoza
        Get
            If IsNothing(mvarTypyKontPoza) Then
                mvarTypyKontPoza = New CTypyKontPoza(Me.Db)
            End If
            If Not mvarTypyKontPoza.Filled Then
                mvarTypyKontPoza.FillCollection(False)
            End If
            TypyKontPoza = mvarTypyKontPoza
        End Get
    End Property

    Friend ReadOnly Property TypyDokumentowCzynszowych() As CTypyDokumentowCzynszowych
        Get
            If IsNothing(mvarTypyDokumentowCzynszowych) Then
                mvarTypyDokumentowCzynszowych = New CTypyDokumentowCzynszowych(Me.Db)
            End If
            If Not mvarTypyDokumentowCzynszowych.Filled Then
                mvarTypyDokumentowCzynszowych.FillCollection(False)
            End If
            TypyDokumentowCzynszowych = mvarTypyDokumentowCzynszowych
        End Get
    End Property

    Friend ReadOnly Property TypyDokumentowPozaksiegowych() As CTypyDokumentowPozaksiegowych
        Get
            If IsNothing(mvarTypyDokumentowPozaksiegowych) Then
                mvarTypyDokumentowPozaksiegowych = New CTypyDokumentowPozaksiegowych(Me.Db)
            End If
            If Not mvarTypyDokumentowPozaksiegowych.Filled Then
                mvarTypyDokumentowPozaksiegowych.FillCollection(False)
            End If
            TypyDokumentowPozaksiegowych = mvarTypyDokumentowPozaksiegowych
        End Get
    End Property

    ''' <summary>
    ''' RejestrDokumentowByRola bypasses this cache and reads tbRejestryDokumentow directly.
    ''' </summary>
    Friend ReadOnly Property RejestryDokumentow() As CRejestryDokumentow
        Get
            If IsNothing(mvarRejestryDokumentow) Then
                mvarRejestryDokumentow = New CRejestryDokumentow(Me.Db)
            End If
            If Not mvarRejestryDokumentow.Filled Then
                mvarRejestryDokumentow.FillCollection(False)
            End If
            RejestryDokumentow = mvarRejestryDokumentow
        End Get
    End Property

    Friend ReadOnly Property RejestryVat() As CRejestryVat
        Get
            If IsNothing(mvarRejestryVat) Then
                mvarRejestryVat = New CRejestryVat(Me.Db)
            End If
            If Not mvarRejestryVat.Filled Then
                mvarRejestryVat.FillCollection(False)
            End If
            RejestryVat = mvarRejestryVat
        End Get
    End Property

    ''' <summary>
    ''' CheckDefaultValues calls FillCollection(True) on this property after inserting default sets;
    ''' since this getter fills only when Filled is False, that explicit call is what refreshes a
    ''' cache already marked as filled.
    ''' </summary>
    Friend ReadOnly Property ZestawySkladnikow() As CZestawySkladnikow
        Get
            If IsNothing(mvarZestawySkladnikow) Then
                mvarZestawySkladnikow = New CZestawySkladnikow(Me.Db)
            End If
            If Not mvarZestawySkladnikow.Filled Then
                mvarZestawySkladnikow.FillCollection(False)
            End If
            ZestawySkladnikow = mvarZestawySkladnikow
        End Get
    End Property

    Friend ReadOnly Property Skladniki() As CSkladniki
        Get
            If IsNothing(mvarSkladniki) Then
                mvarSkladniki = New CSkladniki(Me.Db)
            End If
            If Not mvarSkladniki.Filled Then
                mvarSkladniki.FillCollection(False)
            End If
            Skladniki = mvarSkladniki
        End Get
    End Property

    Friend ReadOnly Property Slowniki() As CSlowniki
        Get
            If IsNothing(mvarSlowniki) Then
                mvarSlowniki = New CSlowniki(Me.Db)
            End If
            If Not mvarSlowniki.Filled Then
                mvarSlowniki.FillCollection(False)
            End If
            Slowniki = mvarSlowniki
        End Get
    End Property

    Friend ReadOnly Property Kraje() As CKraje
        Get
            If IsNothing(mvarKraje) Then
                mvarKraje = New CKraje(Me.Db)
            End If
            If Not mvarKraje.Filled Then
                mvarKraje.FillCollection(False)
            End If
            Kraje = mvarKraje
        End Get
    End Property

    Friend ReadOnly Property SposobyZaplaty() As CSposobyZaplaty
        Get
            If IsNothing(mvarSposobyZaplaty) Then
                mvarSposobyZaplaty = New CSposobyZaplaty(Me.Db)
            End If
            If Not mvarSposobyZaplaty.Filled Then
                mvarSposobyZaplaty.FillCollection(False)
            End If
            SposobyZaplaty = mvarSposobyZaplaty
        End Get
    End Property

    Friend ReadOnly Property RaportyRozliczen() As CRaportyRozliczen
        Get
            If IsNothing(mvarRaportyRozliczen) Then
                mvarRaportyRozliczen = New CRaportyRozliczen(Me.Db)
            End If
            If Not mvarRaportyRozliczen.Filled Then
                mvarRaportyRozliczen.FillCollection(False)
            End If
            RaportyRozliczen = mvarRaportyRozliczen
        End Get
    End Property

    ''' <summary>
    ''' Defaults for Magazyny, GrupyTowarow, RodzajeDokumentowMagazynowych and
    ''' RodzajeDokumentowSprzedazy are inserted by CheckDefaultValues only when the product major
    ''' version is 13 or higher.
    ''' </summary>
    Friend ReadOnly Property Magazyny() As CMagazyny
        Get
            If IsNothing(mvarMagazyny) Then
                mvarMagazyny = New CMagazyny(Me.Db)
            End If
            If Not mvarMagazyny.Filled Then
                mvarMagazyny.FillCollection(False)
            End If
            Magazyny = mvarMagazyny
        End Get
    End Property

    Friend ReadOnly Property GrupyTowarow() As CGrupyTowarow
        Get
            If IsNothing(mvarGrupyTowarow) Then
                mvarGrupyTowarow = New CGrupyTowarow(Me.Db)
            End If
            If Not mvarGrupyTowarow.Filled Then
                mvarGrupyTowarow.FillCollection(False)
            End If
            GrupyTowarow = mvarGrupyTowarow
        End Get
    End Property

    Friend ReadOnly Property RodzajeDokumentowMagazynowych() As CRodzajeDokumentowMagazynowych
        Get
            If IsNothing(mvarRodzajeDokumentowMagazynowych) Then
                mvarRodzajeDokumentowMagazynowych = New CRodzajeDokumentowMagazynowych(Me.Db)
            End If
            If Not mvarRodzajeDokumentowMagazynowych.Filled Then
                mvarRodzajeDokumentowMagazynowych.FillCollection(False)
            End If
            RodzajeDokumentowMagazynowych = mvarRodzajeDokumentowMagazynowych
        End Get
    End Property

    Friend ReadOnly Property RodzajeDokumentowSprzedazy() As CRodzajeDokumentowSprzedazy
        Get
            If IsNothing(mvarRodzajeDokumentowSprzedazy) Then
                mvarRodzajeDokumentowSprzedazy = New CRodzajeDokumentowSprzedazy(Me.Db)
            End If
            If Not mvarRodzajeDokumentowSprzedazy.Filled Then
                mvarRodzajeDokumentowSprzedazy.FillCollection(False)
            End If
            RodzajeDokumentowSprzedazy = mvarRodzajeDokumentowSprzedazy
        End Get
    End Property

    Friend ReadOnly Property RodzajeDokumentowST() As CRodzajeDokumentowST
        Get
            If IsNothing(mvarRodzajeDokumentowST) Then
                mvarRodzajeDokumentowST = New CRodzajeDokumentowST(Me.Db)
            End If
            If Not mvarRodzajeDokumentowST.Filled Then
                mvarRodzajeDokumentowST.FillCollection(False)
            End If
            RodzajeDokumentowST = mvarRodzajeDokumentowST
        End Get
    End Property

#End Region

#Region "Konta"

    ''' <summary>
    ''' Shared, so it takes the database object as a parameter instead of using Me.Db. It reads the
    ''' account stored on a VAT rate, IdKontaVatNalezny for Nalezny or IdKontaVatNaliczony for
    ''' Naliczony, aliased to IdKonta so the fill step reads one column name. Without lStawkaVat it
    ''' considers every rate that has that account set.
    ''' </summary>
    Public Shared Function GetKontoVat(ByVal lDb As CDb, ByVal lVat As EVatNaleznyNaliczony, Optional ByVal lStawkaVat As CStawkaVat = Nothing) As CKonto
        Dim lObjCmd As New CSqlCommand
        Select Case lVat
            Case EVatNaleznyNaliczony.Nalezny
                lObjCmd.Command = "SELECT DISTINCT Stawka, IdKontaVatNalezny AS IdKonta"
            Case EVatNaleznyNaliczony.Naliczony
                lObjCmd.Command = "SELECT DISTINCT Stawka, IdKontaVatNaliczony AS IdKonta"
        End Select
        lObjCmd.From = "FROM tbStawkiVat"
        ' Rates whose account column is NULL are excluded, so a rate with no account configured
        ' produces no row and the function returns Nothing.
        lObjCmd.WhereItems.Add(If(lVat = EVatNaleznyNaliczony.Nalezny, "NOT IdKontaVatNalezny IS NULL", "NOT IdKontaVatNaliczony IS NULL"))
        If Not IsNothing(lStawkaVat) Then
            ' Narrows the search to the given rate's own row.
            lObjCmd.WhereItems.Add("Id = " & lStawkaVat.Id)
        End If
        ' Highest Stawka first: if GetDataTableRow takes the first row and rates 23, 8 and 5 all
        ' have accounts, the 23 rate's account is returned.
        lObjCmd.OrderBy = "ORDER BY Stawka DESC"
        Dim lDr As DataRow = lDb.GetDataTableRow(lObjCmd)
        If Not IsNothing(lDr) Then
            Dim lObjKonto As New CKonto(lDb)
            ' Loads the account by its Id; a failed Fill (BResult False) falls through to return
            ' Nothing, the same outcome as when no row matched.
            Dim lRet As CRet = lObjKonto.Fill(lDr.Item("IdKonta"))
            If lRet.BResult = True Then
                GetKontoVat = lObjKonto
                Exit Function
            End If
        End If
        GetKontoVat = Nothing
    End Function

#End Region

#Region "Email Folder"

    ''' <summary>
    ''' Returns a CFolderPrzesylekEmail for the lowest-Sort folder whose Kontekst equals the given
    ''' value (default Brak), or Nothing when the query yields no table or no rows.
    ''' </summary>
    Public Function GetFolderPrzesylekEmail(Optional lKontekst As CFolderPrzesylekEmail.eKontekst = CFolderPrzesylekEmail.eKontekst.Brak) As CFolderPrzesylekEmail
        Dim lFolderPrzesylekEmail As CFolderPrzesylekEmail = Nothing
        Dim lSqlCmd As New CSqlCommand
        Dim lDt As DataTable = Nothing
        lSqlCmd.Command = "SELECT Id "
        lSqlCmd.From = "FROM tbFolderyPrzesylekEmail"
        lSqlCmd.OrderBy = "ORDER BY Sort"
        lSqlCmd.WhereItems.Add("Kontekst = @Kontekst")
        ' The context value is bound as a SQL parameter, unlike the rate Id in GetKontoVat, which
        ' is concatenated into the filter text.
        lSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Kontekst", lKontekst))
        lDt = Db.GetDataTable(lSqlCmd)
        If Not IsNothing(lDt) Then
            If lDt.Rows.Count > 0 Then
                ' Only the Id from the first row is used; the folder object is constructed from
                ' that Id alone, without passing Db.
                lFolderPrzesylekEmail = New CFolderPrzesylekEmail(CInt(lDt.Rows(0).Item("Id")))
            End If
        End If
        GetFolderPrzesylekEmail = lFolderPrzesylekEmail
    End Function

#End Region

End Class
