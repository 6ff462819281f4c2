Partial Public Class CImportFromLastYear
    ''' <summary>
    ''' Copies the tables from lObjSrcDb into lObjDstDb one step at a time, in the fixed order
    ''' below. Every step is guarded by lObjRet.BResult. The first step that returns a failed CRet
    ''' therefore causes all later steps to be skipped, and that CRet is what the caller gets.
    ''' Nearly every step receives the same lObjOldNewAllItems, so anything one step leaves in it is
    ''' seen by every step after it. Moving a step changes what the later steps see.
    ''' </summary>
    Private Function Import(ByVal lObjSrcDb As CDb, ByVal lObjDstDb As CDb) As CRet
        ' A newly created CRet must start with BResult True, or not even the first step runs.
        Dim lObjRet As New CRet
        ' lTb is reassigned at each step and holds only the rows of the table currently being
        ' imported.
        Dim lTb As DataTable
        ' Holds the destination user found by name after the users step. When loading succeeds,
        ' this same object is assigned to lObjDstDb.CurrentUser, so it stays referenced by the
        ' destination database after this method returns.
        Dim lObjUser As CUser

        ' The Try covers every step. A step that throws leaves in place the rows earlier steps
        ' wrote and the CurrentUser change. Only lObjRet is replaced, by the Catch at the bottom.
        Try
            'role
            If lObjRet.BResult = True Then
                ' RaiseEvent does nothing when no handler is attached, so the import runs the same
                ' way with or without a listener. The event only carries progress text and never
                ' affects lObjRet.
                RaiseEvent Status(0, "Role ...")
                ' Status is always raised with 0 as its first argument in this method; only the
                ' text differs from step to step.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSecurityRoles ORDER BY Id")
                ' Roles are the first source table read. Like almost every step below, the query
                ' orders by Id, so the import routine gets the source rows in ascending Id order.
                lObjRet = ImportSecurityRoles(lObjDstDb, lTb, lObjOldNewAllItems)
            End If
            'Użytkownicy
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Użytkownicy ...")
                ' Users are read after roles and before tbUsersSecurityRoles. Both sides of every
                ' user-role link have therefore been through their own step, and through
                ' lObjOldNewAllItems, before the links are imported.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbUsers ORDER BY Id")
                ' If ImportUsers fails, the nested block below is skipped and FillByField is never
                ' called. The caller then gets the failed CRet from ImportUsers.
                lObjRet = ImportUsers(lObjDstDb, lTb, lObjOldNewAllItems)

                ' This nested check keeps the "admin" lookup from running against a destination
                ' whose user import has just failed.
                If lObjRet.BResult = True Then
                    ' Once the users exist in the destination, the user named "admin" is loaded
                    ' from it and made CurrentUser of lObjDstDb. This happens before ChkOkresy and
                    ' every later step. It requires a user with Nazwa "admin" to be present in the
                    ' destination after ImportUsers.
                    lObjUser = New CUser(lObjDstDb)
                    ' The lookup reads lObjDstDb, not the source, so the "admin" row must have
                    ' been written by ImportUsers or already be there. Its CRet replaces the one
                    ' from ImportUsers, so from here on lObjRet reports the lookup.
                    lObjRet = lObjUser.FillByField("Nazwa", "admin")
                    ' CurrentUser is replaced only when loading succeeded. Otherwise lObjRet holds
                    ' the result of FillByField and every remaining step is skipped, even though
                    ' ImportUsers has already succeeded.
                    If lObjRet.BResult = True Then
                        ' Every later step, starting with ChkOkresy, runs while this user is the
                        ' destination's CurrentUser.
                        lObjDstDb.CurrentUser = lObjUser
                    End If
                End If
            End If

            'Okresy
            If lObjRet.BResult = True Then
                ' The status text is raised before ChkOkresy runs, so a listener sees "Okresy ..."
                ' even when the check then fails and stops the import.
                RaiseEvent Status(0, "Okresy ...")
                ' This step reads nothing from the source database. It runs after CurrentUser has
                ' been set and before the user-role links are imported.
                lObjRet = lObjDstDb.ChkOkresy()
            End If

            'SecurityRolesUsers
            If lObjRet.BResult = True Then
                ' Because of the guards above, this point is reached only when roles, users, the
                ' "admin" lookup and ChkOkresy have all returned BResult True.
                RaiseEvent Status(0, "Uprawnienia użytkowników ...")
                ' User-role links are imported only after roles, users, the "admin" lookup and
                ' ChkOkresy have all succeeded.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbUsersSecurityRoles ORDER BY Id")
                ' Like the other table steps, ImportUsersSecurityRoles gets the shared
                ' lObjOldNewAllItems. Whatever the role and user steps left there is visible to
                ' it.
                lObjRet = ImportUsersSecurityRoles(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'Jm
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Jednostki miar ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbJm ORDER BY Id")
                ' Units of measure are imported long before tbTowary. The goods step runs only
                ' when the major product version is 13 or higher.
                lObjRet = ImportJm(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbGrupyCechZapisow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Grupy cech zapisów ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbGrupyCechZapisow ORDER BY Id")
                ' Groups of entry features come first, then subgroups, then the features
                ' themselves. Each level's whole table is processed before the next level starts.
                lObjRet = ImportGrupyCechZapisow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbPodgrupyCechZapisow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Podgrupy cech zapisów ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPodgrupyCechZapisow ORDER BY Id")
                ' Subgroups run after every row of tbGrupyCechZapisow has gone through
                ' ImportGrupyCechZapisow. They run only if that step returned BResult True.
                lObjRet = ImportPodgrupyCechZapisow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbCechyZapisow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Cechy zapisów ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbCechyZapisow ORDER BY Id")
                ' Features run last in this chain, so both the group and subgroup steps have
                ' finished before any feature row is handled.
                lObjRet = ImportCechyZapisow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbKraje
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik krajów ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKraje ORDER BY Id")
                ' Countries are taken as a plain dictionary in Id order, ahead of the VAT,
                ' register and dictionary-item steps that follow.
                lObjRet = ImportKraje(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyVat
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik typów podatku vat ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyVat ORDER BY Id")
                ' VAT types are imported here, but VAT rates from tbStawkiVat come only later,
                ' after the chart of accounts. The VAT registers step also follows this one.
                lObjRet = ImportTypyVat(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRejestryDokumentow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik rejestrów dokumentów ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryDokumentow ORDER BY Id")
                ' Document registers come before bank accounts and VAT registers. They come well
                ' before the report register and attachment register steps near the end.
                lObjRet = ImportRejestryDokumentow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRachunkiBankowe
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik rachunków bankowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRachunkiBankowe ORDER BY Id")
                ' Bank accounts are imported here. The bank accounts of dictionary items from
                ' tbRachunkiBankowePozycjiSlownika follow only after tbKontaPozaksiegowe.
                lObjRet = ImportRachunkiBankowe(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRejestryVat
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik rejestrów vat ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryVat ORDER BY Id")
                ' VAT registers run after both VAT types and document registers have been
                ' processed.
                lObjRet = ImportRejestryVat(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSposobyZaplaty
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik sposobów zapłaty ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSposobyZaplaty ORDER BY Id")
                ' Payment methods are a standalone dictionary step. A failure here still stops
                ' every step after it.
                lObjRet = ImportSposobyZaplaty(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSlowniki
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik słowników ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSlowniki ORDER BY Id")
                ' The list of dictionaries is imported before its items, which come from
                ' tbPozycjeSlownikow two steps later.
                lObjRet = ImportSlowniki(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRodzajeCzlonkow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik rodzajów członków ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRodzajeCzlonkow ORDER BY Id")
                ' Kinds of members are imported between the dictionaries and their items.
                lObjRet = ImportRodzajeCzlonkow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbPozycjeSlownikow
            If lObjRet.BResult = True Then
                ' The status text names owners of premises and contractors, while the table read
                ' is tbPozycjeSlownikow. The text is only shown to the listener.
                RaiseEvent Status(0, "Właściciele lokali, kontrahenci  ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPozycjeSlownikow ORDER BY Id")
                ' Dictionary items come before the chart of accounts, the non-ledger accounts, the
                ' item bank accounts and e-mail addresses, and the payers of premises. All of
                ' those steps run later and see what this step left in lObjOldNewAllItems.
                lObjRet = ImportPozycjeSlownikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRodzajeOdsetek
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Rodzaje odsetek ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRodzajeOdsetek ORDER BY Id")
                ' Kinds of interest are imported before interest rates from tbStopyOdsetek.
                lObjRet = ImportRodzajeOdsetek(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbStopyOdsetek
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Stopy odsetek ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbStopyOdsetek ORDER BY Id")
                ' Interest rates follow their kinds and come before the chart of accounts.
                lObjRet = ImportStopyOdsetek(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbKonta
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Plan kont ...")
                ' Unlike the other tables, the chart of accounts is read in NrKontaValue order, so
                ' ImportKontaKs receives its rows by account number rather than by Id. The same
                ' table is read a second time at the very end, in Id order, for
                ' ImportPowiazaniaKontKs.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKonta ORDER BY NrKontaValue")
                ' The chart of accounts is imported after dictionary items. Posting parameters for
                ' buildings, the report steps and the report attachment accounts all come after
                ' it.
                lObjRet = ImportKontaKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbStawkiVat
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik stawek vat ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbStawkiVat ORDER BY Id")
                ' VAT rates run after both VAT types and the chart of accounts.
                lObjRet = ImportStawkiVat(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyDokumentowPozaksiegowych
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik typów dokumentów pozaksięgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyDokumentowPozaksiegowych ORDER BY Id")
                ' The opening-balance methods in this class look in the destination for a
                ' non-ledger document type with the Bo role. Without one they show a message and
                ' create no document. This step is what copies these types from the source.
                lObjRet = ImportTypyDokumentowPozaksiegowych(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyKontPoza
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik typów kont pozaksięgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyKontPoza ORDER BY Id")
                ' Types of non-ledger accounts are imported just before the non-ledger accounts
                ' themselves.
                lObjRet = ImportTypyKontPoza(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbKontaPozaksiegowe
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Konta pozaksięgowe ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKontaPozaksiegowe ORDER BY Id")
                ' Non-ledger accounts follow their types and the dictionary items. The
                ' opening-balance code for these accounts reads V_KONTA_POZA_ALL in the source by
                ' NrKonta.
                lObjRet = ImportKontaPozaksiegowe(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRachunkiBankowePozycjiSlownika
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Rachunki bankowe odbiorców ...")
                ' Rows are ordered by IdPozycjiSlownika and then IdKonta, so all accounts of one
                ' dictionary item arrive together in account order.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRachunkiBankowePozycjiSlownika ORDER BY IdPozycjiSlownika, IdKonta")
                ' This step runs after both tbRachunkiBankowe and tbKontaPozaksiegowe have been
                ' processed.
                lObjRet = ImportRachunkiBankowePozycjiSlownikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbAdresyEmailPozycjiSlownika
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Adresy e-mail odbiorców ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbAdresyEmailPozycjiSlownika ORDER BY IdPozycjiSlownika")
                ' Rows are ordered by IdPozycjiSlownika only, so the order of several addresses
                ' belonging to one item is whatever the database returns.
                lObjRet = ImportAdresyEmailPozycjiSlownikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbNieruchomosci
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik nieruchomości ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbNieruchomosci ORDER BY Id")
                ' Properties are imported before estates, buildings and premises.
                lObjRet = ImportNieruchomosci(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbOsiedla
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik osiedli ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbOsiedla ORDER BY Id")
                ' Estates are read after properties and before buildings.
                lObjRet = ImportOsiedla(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik typów lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyLokali ORDER BY Id")
                ' Types of premises, statuses of premises and kinds of persons all come before
                ' tbLokale and tbOsobyLokali.
                lObjRet = ImportTypyLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbStatusyLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik statusów lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbStatusyLokali ORDER BY Id")
                ' Statuses of premises are a dictionary step in Id order, placed before the
                ' premises step.
                lObjRet = ImportStatusyLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRodzajeOsobLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik rodzajów osób lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRodzajeOsobLokali ORDER BY Id")
                ' Kinds of persons of premises precede tbOsobyLokali, which comes after premises
                ' and payers.
                lObjRet = ImportRodzajeOsobLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbZestawySkladnikow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik zestawów składników ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbZestawySkladnikow ORDER BY Id")
                ' Component sets are imported before the components themselves from tbSkladniki.
                lObjRet = ImportZestawySkladnikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTeksty
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik treści pism ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTeksty ORDER BY Id")
                ' The texts of letters are a standalone dictionary step at this point in the
                ' sequence.
                lObjRet = ImportTeksty(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyDokumentowCzynszowych
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik typów dokumentów czynszowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyDokumentowCzynszowych ORDER BY Id")
                ' Types of rent documents come just before fee components.
                lObjRet = ImportTypyDokumentowCzynszowych(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSkladniki
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik składników opłat ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSkladniki ORDER BY Id")
                ' Fee components come before buildings, posting parameters, components for
                ' premises, and components of meter and settlement types.
                lObjRet = ImportSkladniki(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbBudynki
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik budynków ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbBudynki ORDER BY Id")
                ' Buildings follow properties, estates and components, and they precede
                ' tbDekretySkladnikow and tbLokale.
                lObjRet = ImportBudynki(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbDekretySkladnikow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Parametry księgowania dla budynków ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbDekretySkladnikow ORDER BY Id")
                ' The status text calls these posting parameters for buildings. The step runs
                ' after buildings, components and the chart of accounts.
                lObjRet = ImportDekretySkladnikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbLokale
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Lokale ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbLokale ORDER BY Id")
                ' Premises come after buildings and the premise type and status dictionaries.
                ' Their components, payers, persons and meters are imported in the following
                ' steps.
                lObjRet = ImportLokale(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSkladnikiDlaLokalu
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Składniki opłat lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSkladnikiDlaLokalu ORDER BY Id")
                ' Components for premises need both tbLokale and tbSkladniki to have finished, and
                ' both are earlier in the order.
                lObjRet = ImportSkladnikiDlaLokalu(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbPlatnicyLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Płatnicy lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPlatnicyLokali ORDER BY Id")
                ' Payers of premises run after premises and after dictionary items.
                lObjRet = ImportPlatnicyLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbOsobyLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Osoby lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbOsobyLokali ORDER BY Id")
                ' Persons of premises run after premises and after tbRodzajeOsobLokali.
                lObjRet = ImportOsobyLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyMiernikow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Typy mierników ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyMiernikow ORDER BY Id")
                ' Meter types come before their components, the meters themselves and the
                ' settlement-type meter links.
                lObjRet = ImportTypyMiernikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSkladnikiTypowMiernikow
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Składniki typów mierników ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSkladnikiTypowMiernikow ORDER BY Id")
                ' Components of meter types run after both meter types and fee components.
                lObjRet = ImportSkladnikiTypowMiernikow(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbMierniki
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Słownik mierników ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbMierniki ORDER BY Id")
                ' The meters dictionary follows meter types.
                lObjRet = ImportMierniki(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbMiernikiLokali
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Mierniki lokali ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbMiernikiLokali ORDER BY Id")
                ' Meters of premises run after both premises and meters. The initial meter
                ' readings from ImportBoMiernikow come later still.
                lObjRet = ImportMiernikiLokali(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyRozliczen
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Typy rozliczeń ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyRozliczen ORDER BY Id")
                ' Settlement types are imported before their components, additional positions and
                ' meter types.
                lObjRet = ImportTypyRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbSkladnikiTypowRozliczen
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Składniki typów rozliczeń ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSkladnikiTypowRozliczen ORDER BY Id")
                ' Components of settlement types follow settlement types and fee components.
                lObjRet = ImportSkladnikiTypowRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbDodPozycjeTypowRozliczen
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Dodatkowe pozycje typów rozliczeń ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbDodPozycjeTypowRozliczen ORDER BY Id")
                ' Additional positions of settlement types are the next child table of
                ' tbTypyRozliczen.
                lObjRet = ImportDodPozycjeTypowRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbTypyMiernikowTypowRozliczen
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Typy mierników dla typów rozliczeń ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyMiernikowTypowRozliczen ORDER BY Id")
                ' This link between meter types and settlement types runs after both its parent
                ' tables.
                lObjRet = ImportTypyMiernikowTypowRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbWzorceKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Wzorce księgowe ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbWzorceKs ORDER BY Id")
                ' Ledger posting patterns come first, then their positions, then their entries.
                lObjRet = ImportWzorceKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbPozycjeWzorcowKS
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Pozycje wzorców księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPozycjeWzorcowKs ORDER BY Id")
                ' The status text says positions of ledger patterns. The table name is given as
                ' tbPozycjeWzorcowKs in the query.
                lObjRet = ImportPozycjeWzorcowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbZapisyWzorcowKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Zapisy wzorców księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbZapisyWzorcowKs ORDER BY Id")
                ' Entries of ledger patterns close the three-table chain, after patterns and
                ' positions.
                lObjRet = ImportZapisyWzorcowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbWzorcePoza
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Wzorce dokumentów pozaksięgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbWzorcePoza ORDER BY Id")
                ' Non-ledger document patterns come before their entries.
                lObjRet = ImportWzorcePoza(lObjDstDb, lTb, lObjOldNewAllItems)
            End If
            'tbZapisyWzorcowPoza
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Zapisy wzorców dokumentów pozaksięgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbZapisyWzorcowPoza ORDER BY Id")
                ' Entries of non-ledger patterns follow their patterns. They also come after
                ' tbKontaPozaksiegowe and tbTypyDokumentowPozaksiegowych.
                lObjRet = ImportZapisyWzorcowPoza(lObjDstDb, lTb, lObjOldNewAllItems)
            End If
            'GlobalConfig
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Ustawienia konfiguracji ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbGlobalConfig ORDER BY Id")
                ' Global configuration is copied after all the dictionaries, accounts and patterns
                ' above. It comes before the opening meter readings and the report steps.
                lObjRet = ImportGlobalConfig(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbBoMierniki
            If lObjRet.BResult = True Then
                ' Initial meter readings come after meters and meters of premises. Like the table
                ' steps, a failure here stops every later step.
                RaiseEvent Status(0, "Stany początkowe mierników ...")
                ' This step receives both databases but no DataTable and no lObjOldNewAllItems.
                ' Any source rows it uses must come from lObjSrcDb through the call itself.
                lObjRet = ImportBoMiernikow(lObjDstDb, lObjSrcDb)
            End If
            'tbRaportyKs
            If lObjRet.BResult = True Then
                ' Report definitions follow the chart of accounts. Their amounts, registers,
                ' attachments and attachment accounts are imported in later steps.
                RaiseEvent Status(0, "Raporty księgowe ...")
                ' Only top-level rows with IdParent IS NULL are selected, ordered by PozValue and
                ' then Sort, so rows that have a parent are not in lTb. This is one of the two
                ' steps that is also handed lObjSrcDb.
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRaportyKs WHERE IdParent IS NULL ORDER BY PozValue, Sort")
                lObjRet = ImportRaportyKs(lObjDstDb, lObjSrcDb, lTb, lObjOldNewAllItems)
            End If

            'tbKwotyRaportowKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Kwoty raportów księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKwotyRaportowKs ORDER BY Id")
                ' Amounts are read from the whole tbKwotyRaportowKs table. The previous step was
                ' given only the report rows that have no parent.
                lObjRet = ImportKwotyRaportowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRejestryPozycjiRaportowKs
            If lObjRet.BResult = True Then
                If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
                    RaiseEvent Status(0, "Rejestry raportów księgowych ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryPozycjiRaportowKs ORDER BY Id")
                    ' When the version check is false, this step is skipped while lObjRet keeps
                    ' BResult True. The import then goes on with the result of
                    ' ImportKwotyRaportowKs.
                    lObjRet = ImportRejestryPozycjiRaportowKs(lObjDstDb, lTb, lObjOldNewAllItems)
                End If
            End If

            'tbKasy
            If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
                ' Here the version check wraps the guards, the reverse of the report register
                ' step. Below major version 12, the whole group from cash desks to external
                ' documents is skipped and lObjRet is left as it was.
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Kasy ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKasy ORDER BY Id")
                    ' Cash desks come before cash document types and cash document patterns.
                    lObjRet = ImportKasy(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbTypyDokumentowKasowych
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Rodzaje dokumentów kasowych ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyDokumentowKasowych ORDER BY Id")
                    ' Types of cash documents follow cash desks and precede the patterns.
                    lObjRet = ImportTypyDokumentowKasowych(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbWzorceDokumentowKasowych
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Wzorce dokumentów kasowych ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbWzorceDokumentowKasowych ORDER BY Id")
                    ' Cash document patterns run after both cash desks and cash document types.
                    lObjRet = ImportWzorceDokumentowKasowych(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbTypyInstalacji
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Typy instalacji ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyInstalacji ORDER BY Id")
                    ' Installation types, fault types and renovation types are imported before
                    ' installations, faults and renovations.
                    lObjRet = ImportTypyInstalacji(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbTypyUsterek
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Typy usterek ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyUsterek ORDER BY Id")
                    ' Fault types come before tbUsterki. Its rows are then filtered by status.
                    lObjRet = ImportTypyUsterek(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbTypyRemontow
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Typy remontów ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTypyRemontow ORDER BY Id")
                    ' Renovation types are read in full before tbRemontyBudynkow.
                    lObjRet = ImportTypyRemontow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbInstalacje
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Instalacje ...")
                    ' Every installation is carried over, whatever its status.
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbInstalacje ORDER BY Id")
                    ' Installations come after installation types and, earlier, buildings.
                    lObjRet = ImportInstalacje(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbUsterki
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Usterki ...")
                    ' Only faults still reported (Zgloszona) are carried over; faults with any other status
                    ' stay in the source database.
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbUsterki WHERE Status = " & CUsterka.EStatus.Zgloszona & " ORDER BY Id")
                    ' The enum value is concatenated into the SQL text as its underlying number.
                    ' Only rows whose Status column holds that number reach ImportUsterki.
                    lObjRet = ImportUsterki(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbRemontyBudynkow
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Remonty ...")
                    ' Every renovation is carried over, whatever its status, as the installations
                    ' above.
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRemontyBudynkow ORDER BY Id")
                    ' Renovations follow renovation types and buildings.
                    lObjRet = ImportRemonty(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbRaportyRozliczen
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Raporty rozliczeń ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRaportyRozliczen ORDER BY Id")
                    ' Settlement reports come before their positions.
                    lObjRet = ImportRaportyRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbPozycjeRaportowRozliczen
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Pozycje raportów rozliczeń ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPozycjeRaportowRozliczen ORDER BY Id")
                    ' Positions of settlement reports run after the reports and after the
                    ' settlement-type tables.
                    lObjRet = ImportPozycjeRaportowRozliczen(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbSekcjeSprFinPoza
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Sekcje sprawozdania finansowego ew. pozaksięgowa ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSekcjeSprFinPoza ORDER BY Id")
                    ' Sections of the non-ledger financial statement are imported here, still
                    ' inside the version 12 group.
                    lObjRet = ImportSekcjeSprFinPoza(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbDokumentyZewnetrzne
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Dokumenty zewnętrzne ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbDokumentyZewnetrzne ORDER BY Id")
                    ' External documents are the last step of the version 12 group.
                    lObjRet = ImportDokumentyZewnetrzne(lObjDstDb, lTb, lObjOldNewAllItems)
                End If
            End If

            ' The block gated at 14 runs before the block gated at 13. Steps run in the order they
            ' are written, not in version order.
            If CInt(Left(Application.ProductVersion, 2)) >= "14" Then
                'tbRejestryUmow
                If lObjRet.BResult = True Then
                    ' Contract registers come before contracts.
                    RaiseEvent Status(0, "Rejestry umów ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryUmow ORDER BY Id")
                    lObjRet = ImportRejestryUmow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbUmowy
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Umowy ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbUmowy ORDER BY Id")
                    ' Contracts follow their registers and precede contract documents.
                    lObjRet = ImportUmowy(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbDokumentyUmow
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Dokumenty umów ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbDokumentyUmow ORDER BY Id")
                    ' Contract documents run after contracts.
                    lObjRet = ImportDokumentyUmow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbRejestry Spraw
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Rejestry spraw ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestrySpraw ORDER BY Id")
                    ' Case registers close the first version 14 group.
                    lObjRet = ImportRejestrySpraw(lObjDstDb, lTb, lObjOldNewAllItems)
                End If
            End If

            If CInt(Left(Application.ProductVersion, 2)) >= "13" Then
                'tbRodzajeDokumentowMagazynowych
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Rodzaje dokumentów magazynowych ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRodzajeDokumentowMagazynowych ORDER BY Id")
                    ' Kinds of warehouse documents and kinds of sales documents come before
                    ' warehouses and goods.
                    lObjRet = ImportRodzajeDokumentowMagazynowych(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbRodzajeDokumentowSprzedazy
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Rodzaje dokumentów sprzedaży ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRodzajeDokumentowSprzedazy ORDER BY Id")
                    ' Kinds of sales documents follow kinds of warehouse documents.
                    lObjRet = ImportRodzajeDokumentowSprzedazy(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbMagazyny
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Magazyny ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbMagazyny ORDER BY Id")
                    ' Warehouses come before goods groups and goods.
                    lObjRet = ImportMagazyny(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbGrupyTowarow
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Grupy towarów ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbGrupyTowarow ORDER BY Id")
                    ' Groups of goods precede the goods themselves.
                    lObjRet = ImportGrupyTowarow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbTowary
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Towary ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbTowary ORDER BY Id")
                    ' Goods close the version 13 group. They run after units of measure and VAT
                    ' rates, which were imported much earlier.
                    lObjRet = ImportTowary(lObjDstDb, lTb, lObjOldNewAllItems)
                End If
            End If

            ' This is a second version 14 group, placed after the version 13 group. The steps for
            ' version 14 are therefore split around it.
            If CInt(Left(Application.ProductVersion, 2)) >= "14" Then
                'tbFormatyEkspPP
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Formaty eksportu poleceń przelewu ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbFormatyEkspPP ORDER BY Id")
                    ' Export formats for transfer orders come before their fields.
                    lObjRet = ImportFormatyEkspPP(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbPolaEkspPP
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Pola formatów eksportu poleceń przelewu ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbPolaEkspPP ORDER BY Id")
                    ' The fields step calls ImportPolaFormatowEkspPP for tbPolaEkspPP, after the
                    ' formats step.
                    lObjRet = ImportPolaFormatowEkspPP(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbBanki
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Banki ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbBanki ORDER BY Id")
                    ' Banks come before their branches and bank records.
                    lObjRet = ImportBanki(lObjDstDb, lTb, lObjOldNewAllItems)
                End If


                'tbOddzialyBankow
                If lObjRet.BResult = True Then
                    ' The status text is the same as for the banks step, so a listener sees "Banki
                    ' ..." three times in a row while branches and bank records are imported.
                    RaiseEvent Status(0, "Banki ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbOddzialyBankow ORDER BY Id")
                    ' Branches of banks run after tbBanki.
                    lObjRet = ImportOddzialyBankow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If


                'tbEwidencjeBankow
                If lObjRet.BResult = True Then
                    ' Again the banks text is raised, this time for tbEwidencjeBankow.
                    RaiseEvent Status(0, "Banki ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbEwidencjeBankow ORDER BY Id")
                    ' Bank records follow banks and branches.
                    lObjRet = ImportEwidencjeBankow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbFolderyPrzesylekEmail
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Foldery przesyłek e-mail ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbFolderyPrzesylekEmail ORDER BY Id")
                    ' Folders of e-mail shipments are imported inside the second version 14 group.
                    lObjRet = ImportFolderyPrzesylekEmail(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

                'tbOpisyPozycjiDokumentow
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Opisy pozycji dokumentów księgowych ...")
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbOpisyPozycjiDokumentow ORDER BY Id")
                    ' Descriptions of ledger document positions close the second version 14 group.
                    lObjRet = ImportOpisyPozycjiDokumentow(lObjDstDb, lTb, lObjOldNewAllItems)
                End If

            End If

            'tbFormatyWbCsv
            If lObjRet.BResult = True Then
                ' This step has no version check, so it runs at any major version whenever the
                ' previous step succeeded.
                RaiseEvent Status(0, "Formaty importu WB CSV ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbFormatyWbCsv ORDER BY Id")
                lObjRet = ImportFormatyWbCsv(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            ' Energy certificates are also imported without a version check.
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Świadectwa energetyczne ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbSwiadectwaEnergetyczne ORDER BY Id")
                ' Like the other unconditional steps, this runs after all version-gated groups,
                ' whichever of them were skipped.
                lObjRet = ImportSwiadectwaEnergetyczne(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbZalacznikiRaportowKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Załączniki raportów księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbZalacznikiRaportowKs ORDER BY Id")
                ' Attachments of ledger reports are imported without a version check. They come
                ' after the report steps and the chart of accounts.
                lObjRet = ImportZalacznikiRaportowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbKontaZalacznikowRaportowKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Konta załączników raportów księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKontaZalacznikowRaportowKs ORDER BY Id")
                ' Accounts of report attachments run after the attachments and after tbKonta.
                lObjRet = ImportKontaZalacznikowRaportowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbRejestryZalacznikowRaportowKs
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Rejestry załączników raportów księgowych ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryZalacznikowRaportowKs ORDER BY Id")
                ' Registers of report attachments follow the attachments and the document
                ' registers.
                lObjRet = ImportRejestryZalacznikowRaportowKs(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            'tbWzorceDokKsef
            If lObjRet.BResult = True Then
                RaiseEvent Status(0, "Wzorce dokumentów Ksef ...")
                lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbWzorceDokKsef ORDER BY Id")
                ' KSeF document patterns are the last unconditional step.
                lObjRet = ImportWzorceDokKsef(lObjDstDb, lTb, lObjOldNewAllItems)
            End If

            If CInt(Left(Application.ProductVersion, 2)) >= "12" Then
                'tbKonta
                If lObjRet.BResult = True Then
                    RaiseEvent Status(0, "Powiązania kont księgowych ...")
                    ' This is the second pass over tbKonta. It runs after every other step, only
                    ' at major version 12 or higher, and this time orders by Id. Below 12 it is
                    ' skipped, and the result of ImportWzorceDokKsef is what gets returned.
                    lTb = lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKonta ORDER BY Id")
                    lObjRet = ImportPowiazaniaKontKs(lObjDstDb, lTb, lObjOldNewAllItems)
                End If
            End If

        Catch ex As Exception
            ' Any exception thrown by a query or an import step becomes a failed CRet that carries
            ' only ex.Message. This method undoes none of the steps that completed before the
            ' exception.
            lObjRet = New CRet(False, ex.Message)
        End Try

        ' After a full run this is the CRet of the last step that ran. After a failure it is the
        ' CRet of the first failed step or of the caught exception.
        Return lObjRet

    End Function

End Class
