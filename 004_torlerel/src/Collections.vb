' Defines three database-backed collections built on CBaseMainDbCollection: security roles,
' CSkladnik items and CSlownik items. Each one names its table and overrides two factory methods
' that the base class calls to build an item, either from a row id or from an XML element.
' CSecurityRoles also holds a fixed catalogue of roles in code. ChkGlobalSecurityRoles writes that
' catalogue into the table, inserting missing roles and updating changed names or descriptions,
' then reloads the collection. Most lookup helpers scan the loaded items one by one, but the
' CSlowniki type lookups query through a fresh CSlownik instead.
Imports System.Xml

''' <summary>
''' Collection of CSecurityRole rows from tbSecurityRoles. The code-side catalogue built by
''' GetAllRoles is what ChkGlobalSecurityRoles pushes into the table, matching rows by RoleValue.
''' </summary>
Public Class CSecurityRoles
    Inherits CBaseMainDbCollection

    ''' <summary>
    ''' Role identifiers stored as RoleValue. Members after Admin take consecutive implicit values,
    ''' so Slowniki is 1, Kraje is 3 and KsefReadAllEw is 108. Inserting or reordering a member
    ''' shifts every later value, and those values would no longer match rows saved earlier. A new
    ''' role therefore belongs at the end of the enum, with a matching entry in GetAllRoles.
    ''' </summary>
    Public Enum eRoleValue
        ''' <summary>
        ''' None sits outside the numbered range and has no entry in GetAllRoles, so it is never
        ''' written to the table by ChkGlobalSecurityRoles.
        ''' </summary>
        None = -1
        Admin = 0
        Slowniki
        PlanKont
        Kraje
        Okresy
        RejestryDokumentow
        RejestryVat
        DokumentyKsiegowe
        MnuKartoteki
        MnuCzynsze
        MnuKsiegi
        MnuRozliczenia
        MnuRozrachunki
        Ustawienia
        Bo
        RodzajeOdsetek
        KartotekaKonta
        ObrotyISalda
        Dziennik
        DokumentyVat
        TypyVat
        StawkiVat
        JednostkiMiar
        TypyLokali
        Nieruchomosci
        ZestawySkladnikow
        Skladniki
        Osiedla
        Budynki
        RozrachunkiKonta
        RozrachunkiLokal
        TypyNaliczen
        TypyMiernikow
        DokumentyCzynszowe
        Teksty
        RachunkiBankowe
        TypyDokumentowPozaksiegowych
        MnuEwPoza
        PlanKontPoza
        DokumentyPozaksiegowe
        RozrachunkiKs
        RozrachunkiPoza
        Zasoby
        TworzenieKopii
        RestoreDatabase
        KartotekaKontaPoza
        ObrotyISaldaPoza
        TypyRozliczen
        Rozliczenia
        RaportyKs
        DefKasa
        MnuKasa
        DokumentyKasowe
        MnuDzialTech
        DzialTechDef
        DzialTechUsterki
        DzialTechZasoby
        InternetMnu
        InternetAkt
        InternetCfg
        Przelewy
        ImportWyciagowBankowych
        DokumentyZewnetrzne
        MnuEwidencja
        Search
        WysylanieWiadomosciEMail
        RozrachunkiKontKsWlascicieliLokali
        MnuSprzedazMagazyn
        SprzedazMagazynGrupyTowarow
        SprzedazMagazynTowary
        SprzedazMagazynMagazyny
        SprzedazMagazynRodzajeDokumentowSprzedazy
        SprzedazMagazynRodzajeDokumentowMagazynowych
        DokumentyMagazynowe
        DokumentySprzedazy
        SprzedazMagazynZatwierdzanieDokumentowMagazynowych
        SekretariatDefRejestrySpraw
        SekretariatSprawy
        MnuSekretariat
        SekretariatDefRejestryUmow
        SekretariatUmowy
        DzialTechnicznyUmowy
        WysylanieSMS
        DzialCzlonkowski
        FormularzeVat
        JpkVat
        Glosowania
        InternetDokElvonix
        SposobyZaplaty
        Jpk_1_0
        SprawozdaniaKRS
        MojeSprawy
        FiltrMojeSprawy
        GlobalImportDokKs
        DefCechyZapisow
        ObrotyCechZapisow
        FormatyWbCsv
        DzialTechSwiadectwaEnergetyczne
        GlobalGlosyElvonix
        MnuSrodkiTrwale
        STDefiniowanie
        STSrodkiTrwale
        KsefDef
        KsefRead
        KsefWrite
        KsefDokumentyKsef
        KsefDokumentyStatus
        KsefDokumentyOpis
        KsefReadAllEw
    End Enum

    ''' <summary>
    ''' Builds the in-memory catalogue of roles with their display names and descriptions, one entry
    ''' per enum member from Admin to KsefReadAllEw, in enum order. The collection is created
    ''' without a database object, so it serves as a template for ChkGlobalSecurityRoles rather than
    ''' a loaded list. Its Nazwa and Opis texts are what end up in the table, so editing a text here
    ''' changes the stored row on the next synchronization.
    ''' </summary>
    Friend Shared Function GetAllRoles() As CSecurityRoles
        Dim lObjRet As New CSecurityRoles(Nothing)

        lObjRet.Add(New CSecurityRole(eRoleValue.Admin, "Administrator", "Administrator systemu . Maksymalne prawa."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Slowniki, "Słowniki kont słownikowych", "Określa dostęp do słowników kont słownikowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.PlanKont, "Plan kont", "Określa dostęp do planu kont."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Kraje, "Słownik krajów", "Określa dostęp do ."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Okresy, "Okresy księgowe", "Określa dostęp do otwierania i zamykania okresów księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RejestryDokumentow, "Rejestry dokumentów", "Określa dostęp do definiowania rejestrów dokumentów księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RejestryVat, "Rejestry vat", "Określa dostęp do definiowania rejestrów vat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyKsiegowe, "Dokumenty księgowe", "Określa dostęp do dokumentów księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuKartoteki, "Menu - Kartoteki", "Określa dostęp do menu kartoteki."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuCzynsze, "Menu - Czynsze i eksploatacja", "Określa dostęp do menu 'Czynsze i eksploatacja'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuKsiegi, "Menu - Księgi", "Określa dostęp do menu 'Księgi'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuRozliczenia, "Menu - Rozliczenia", "Określa dostęp do menu 'Rozliczenia'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuRozrachunki, "Menu - Rozrachunki", "Określa dostęp do menu 'Rozrachunki'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Ustawienia, "Ustawienia - zarządzanie", "Określa dostęp do zarządzania licencjami."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Bo, "Bilans otwarcia kont", "Określa dostęp do bilansu otwarcia."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RodzajeOdsetek, "Rodzaje odsetek", "Określa dostęp do definiowania rodzajów i wysokości odsetek."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KartotekaKonta, "Kartoteka konta", "Określa dostęp do przeglądania zapisów kont księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.ObrotyISalda, "Obroty i salda kont", "Określa dostęp do przeglądania obrotów kont księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Dziennik, "Dziennik", "Określa dostęp do przeglądania zapisów dziennika."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyVat, "Dokumenty vat", "Określa dostęp do edycji dokumentów vat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyVat, "Typy vat", "Określa dostęp do definiowania typów vat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.StawkiVat, "Stawki vat", "Określa dostęp do definiowania stawek vat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.JednostkiMiar, "Jednostki miar", "Określa dostęp do definiowania jednostek miar."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyLokali, "Typy lokali", "Określa dostęp do definiowania typów lokali w zasobach."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Nieruchomosci, "Nieruchomości", "Określa dostęp do definiowania nieruchomości."))
        lObjRet.Add(New CSecurityRole(eRoleValue.ZestawySkladnikow, "Zestawy składników opłat", "Określa dostęp do definiowania zestawów składników opłat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Skladniki, "Składniki opłat", "Określa dostęp do definiowania składników opłat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Osiedla, "Osiedla", "Określa dostęp do definiowania osiedli."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Budynki, "Budynki", "Określa dostęp do definiowania budynków."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RozrachunkiKonta, "Rozrachunki konta", "Określa dostęp do rozrachunków kont."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RozrachunkiLokal, "Rozrachunki z płatnikami lokali", "Określa dostęp do rozrachunków z płatnikami lokali."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyNaliczen, "Typy dokumentów naliczeń", "Określa dostęp do definiowania dokumentów opłat."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyMiernikow, "Typy mierników", "Określa dostęp do definiowania typów mierników."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyCzynszowe, "Dokumenty czynszowe", "Określa dostęp do dokumentów czynszowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Teksty, "Treści pism", "Określa dostęp do definiowania treści pism."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RachunkiBankowe, "Rachunki bankowe", "Określa dostęp do definiowania rachunków bankowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyDokumentowPozaksiegowych, "Typy dokumentów pozaksięgowych", "Określa dostęp do definiowania typów dokumentów pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuEwPoza, "Menu - Ew. pozaksięgowa", "Określa dostęp do menu 'Ew. pozaksięgowa'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.PlanKontPoza, "Konta pozaksięgowe", "Określa dostęp do definiowania kont pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyPozaksiegowe, "Dokumenty pozaksięgowe", "Określa dostęp do dokumentów pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RozrachunkiKs, "Rozrachunki kont księgowych", "Określa dostęp do listy rozrachuków kont księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RozrachunkiPoza, "Rozrachunki kont pozaksięgowych", "Określa dostęp do listy rozrachuków kont pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Zasoby, "Zasoby mieszkaniowe", "Określa dostęp do przeglądania zasobów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TworzenieKopii, "Tworzenie kopii danych", "Określa dostęp do tworzenia kopii danych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RestoreDatabase, "Odtwarzanie kopii bazy danych", "Określa dostęp do odtworzenia kopii bazy danych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KartotekaKontaPoza, "Kartoteka konta pozaksięgowego", "Określa dostęp do przeglądania zapisów kont pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.ObrotyISaldaPoza, "Obroty i salda kont pozaksięgowych", "Określa dostęp do przeglądania obrotów kont pozaksięgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.TypyRozliczen, "Typy rozliczeń", "Określa dostęp do definiowania typów rozliczeń."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Rozliczenia, "Rozliczenia", "Określa dostęp do wprowadzania dokumentów rozliczeń."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RaportyKs, "Raporty księgowe", "Określa dostęp do wykonywania raportów w ewidencji księgowej."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DefKasa, "Kasy - definiowanie", "Określa dostęp do definiowania kas."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuKasa, "Menu - Kasa", "Określa dostęp do menu kasy."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyKasowe, "Dokumenty kasowe", "Określa dostęp do dokumentów kasowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuDzialTech, "Menu - Dział techniczny", "Określa dostęp do menu spraw technicznych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialTechDef, "Dział techniczny - definiowanie", "Określa dostęp do menu definiowania spraw technicznych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialTechUsterki, "Dział techniczny - Usterki", "Określa dostęp do zgłoszeń o usterkach technicznych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialTechZasoby, "Dział techniczny - Zasoby ", "Określa dostęp do zasobów działu technicznego."))
        lObjRet.Add(New CSecurityRole(eRoleValue.InternetMnu, "Menu - Internet", "Określa dostęp do menu funkcji obsługi internetowej kartoteki lokatora."))
        lObjRet.Add(New CSecurityRole(eRoleValue.InternetAkt, "Internetowa kartoteka - Aktualizacja", "Określa dostęp funkcji aktualizacji informacji w internetowej kartotece lokatora."))
        lObjRet.Add(New CSecurityRole(eRoleValue.InternetCfg, "Internetowa kartoteka - Konfiguracja", "Określa dostęp do funkcji konfiguracji internetowej kartoteki lokatora."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Przelewy, "Druk przelewów", "Określa dostęp do funkcji drukowania blankietów przelewów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.ImportWyciagowBankowych, "Import zbiorczych wyciągów bankowych", "Określa dostęp do funkcji importowania wyciągów bankowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyZewnetrzne, "Dokumenty zewnętrzne", "Określa dostęp do systemu dokumentów zewnętrznych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuEwidencja, "Menu - Ewidencja", "Określa dostęp do menu Ewidencja."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Search, "Wyszukiwanie osób / firm", "Określa dostęp do funkcji wyszukiwania osób i firm."))
        lObjRet.Add(New CSecurityRole(eRoleValue.WysylanieWiadomosciEMail, "Wysyłanie korespondencji E-mail", "Określa dostęp do funkcji wysyłania korespondencji E-mail."))
        lObjRet.Add(New CSecurityRole(eRoleValue.RozrachunkiKontKsWlascicieliLokali, "Rozrachunki z właścicielami lokali", "Określa dostęp do rozrachunków z właścicielami lokali."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuSprzedazMagazyn, "Menu - Sprzedaż / Magazyn", "Określa dostęp do menu 'Sprzedaż / Magazyn'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynGrupyTowarow, "Definiowanie grup towarów", "Określa dostęp do definiowania grup towarów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynTowary, "Definiowanie towarów / usług", "Określa dostęp do definiowania towarów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynMagazyny, "Definiowanie magazynów", "Określa dostęp do definiowania magazynów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynRodzajeDokumentowSprzedazy, "Definiowanie rodzajów dokumentów sprzedaży", "Określa dostęp do definiowania rodzajów dokumentów sprzedaży."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynRodzajeDokumentowMagazynowych, "Definiowanie rodzajów dokumentów magazynowych", "Określa dostęp do definiowania rodzajów dokumentów magazynowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentyMagazynowe, "Dokumenty magazynowe", "Określa dostęp do dokumentów magazynowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DokumentySprzedazy, "Dokumenty sprzedaży", "Określa dostęp do dokumentów sprzedaży."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprzedazMagazynZatwierdzanieDokumentowMagazynowych, "Dokumenty magazynowe - zatwierdzanie", "Określa dostęp do zatwierdzania dokumentów magazynowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SekretariatDefRejestrySpraw, "Sekretariat - rejestry spraw", "Określa dostęp do definiowania rejestrów spraw."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SekretariatSprawy, "Sekretariat - sprawy", "Określa dostęp do spraw."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuSekretariat, "Menu - Sekretariat", "Określa dostęp do menu 'Sekretariat'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SekretariatDefRejestryUmow, "Sekretariat - rejestry umów", "Określa dostęp do definiowania rejestrów umów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SekretariatUmowy, "Sekretariat - umowy", "Określa dostęp do ewidencji umów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialTechnicznyUmowy, "Dział techniczny - Umowy", "Określa dostęp do ewidencji umów."))
        lObjRet.Add(New CSecurityRole(eRoleValue.WysylanieSMS, "Wysyłanie SMS", "Określa dostęp do funkcji wysyłania wiadomości SMS."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialCzlonkowski, "Dział członkowski", "Określa dostęp do inf. działu członkowskiego."))
        lObjRet.Add(New CSecurityRole(eRoleValue.FormularzeVat, "Deklaracje VAT", "Określa dostęp do deklaracji VAT."))
        lObjRet.Add(New CSecurityRole(eRoleValue.JpkVat, "JPK_VAT", "Określa dostęp do generowania JPK VAT."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Glosowania, "Głosowania", "Określa dostęp do zarządzania głosowaniami."))
        lObjRet.Add(New CSecurityRole(eRoleValue.InternetDokElvonix, "Dokumenty ELVONIX", "Określa dostęp do dokumentów zamieszczanych w ELVONIX."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SposobyZaplaty, "Sposoby zapłaty", "Określa dostęp do definiowania sposobów zapłaty."))
        lObjRet.Add(New CSecurityRole(eRoleValue.Jpk_1_0, "JPK (FA, KR, MAG, WB)", "Określa dostęp do generowania plików JPK."))
        lObjRet.Add(New CSecurityRole(eRoleValue.SprawozdaniaKRS, "Sprawozdania KRS", "Określa dostęp do sprawozdań KRS."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MojeSprawy, "Moje sprawy", "Określa dostęp do spraw zleconych użytkownikowi."))
        lObjRet.Add(New CSecurityRole(eRoleValue.FiltrMojeSprawy, "Moje sprawy - filtrowanie ", "Określa dostęp do filtrowania spraw zleconych użytkownikowi."))
        lObjRet.Add(New CSecurityRole(eRoleValue.GlobalImportDokKs, "Import dokumentów do wszystkich ewidencji", "Określa dostęp do funkcji importowania dokumentów księgowych do wszystkich ewidencji jednocześnie."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DefCechyZapisow, "Definiowanie cech zapisów księgowych", "Określa dostęp do definiowania cech zapisów księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.ObrotyCechZapisow, "Obroty i salda cech zapisów księgowych", "Określa dostęp do obrotów i sald cech zapisów księgowych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.FormatyWbCsv, "Definiowanie formatów importu wyciągów bankowych CSV", "Określa dostęp do definiowania importu wyciągów bankowych w formacie CSV."))
        lObjRet.Add(New CSecurityRole(eRoleValue.DzialTechSwiadectwaEnergetyczne, "Dział techniczny - Świadectwa energetyczne", "Określa dostęp do ewidencji świadectw energetycznych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.GlobalGlosyElvonix, "Głosowania - pobieranie z ELVONIX do wszystkich ewidencji", "Pozwala pobierać głosy z ELVONIX do wszystkich ewidencji jednocześnie."))
        lObjRet.Add(New CSecurityRole(eRoleValue.MnuSrodkiTrwale, "Menu - Środki trwałe", "Określa dostęp do menu 'Środki trwałe'."))
        lObjRet.Add(New CSecurityRole(eRoleValue.STDefiniowanie, "Środki trwałe - definiowanie", "Określa dostęp do definiowania funkcjonalności środków trwałych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.STSrodkiTrwale, "Środki trwałe - dokumenty, tabela", "Określa dostęp do dokumentów i tabeli środków trwałych."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefDef, "Ksef - definiowanie", "Określa dostęp do definiowania parametrów Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefRead, "Ksef - pobieranie dokumentów", "Określa dostęp do pobierania dokumentów z Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefWrite, "Ksef - wysyłanie dokumentów", "Określa dostęp do wysyłania dokumentów do Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefDokumentyKsef, "Ksef - przeglądanie dokumentów", "Określa dostęp do okna przeglądania dokumentów Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefDokumentyStatus, "Ksef - zmiana statusu dokumentów", "Określa dostęp do zmiany statusu dokumentów Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefDokumentyOpis, "Ksef - opisywanie dokumentów Ksef", "Określa dostęp do opisywania dokumentów Ksef."))
        lObjRet.Add(New CSecurityRole(eRoleValue.KsefReadAllEw, "Ksef - pobieranie do wszystkich ewidencji", "Określa dostęp do pobierania dokumentów z Ksef."))

        Return lObjRet
    End Function

    ''' <summary>
    ''' Passes the database object on to the base collection. GetAllRoles passes Nothing here for
    ''' its catalogue instance.
    ''' </summary>
    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    ''' <summary>
    ''' Names the table the base collection works against for role rows.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return ("tbSecurityRoles")
    End Function

    ''' <summary>
    ''' Of the three collections here, only this one overrides InnerName; the other two rely on the
    ''' base implementation.
    ''' </summary>
    Protected Overrides Function InnerName() As String
        Return ("SecurityRoles")
    End Function

    ''' <summary>
    ''' Factory for loading by id: creates a role bound to this collection's database, then fills it
    ''' from the row with that id. The parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSecurityRole(Db())
        lObjRet.Fill(lIntId)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' Factory for XML input. Unlike the CSkladniki and CSlowniki versions, it creates the role
    ''' with the parent object, then fills it from the element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSecurityRole(lObjParent)
        lObjRet.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' Synchronizes tbSecurityRoles with GetAllRoles. Each catalogue role is looked up by
    ''' RoleValue. A missing row is inserted by saving the catalogue object. A row whose Nazwa or
    ''' Opis differs takes the catalogue texts and is saved, and an identical row is left alone.
    ''' Rows whose RoleValue is not in the catalogue are neither changed nor removed. The first
    ''' failed save ends the loop and its CRet is returned, while roles saved before it stay saved.
    ''' </summary>
    Friend Function ChkGlobalSecurityRoles() As CRet
        Dim lObjRet As New CRet
        Dim lObjSecurityRole As CSecurityRole
        Dim lObjSecurityRoles As CSecurityRoles
        Dim lObjSecurityRoleOrg As CSecurityRole
        ' Set only after a successful save, so the reload at the end runs only when something was
        ' written.
        Dim lBlnIsChanged As Boolean = False

        lObjSecurityRoles = GetAllRoles()
        For Each lObjSecurityRoleOrg In lObjSecurityRoles
            ' A new object is created on each pass, so a failed lookup cannot leave fields from
            ' the previous role behind.
            lObjSecurityRole = New CSecurityRole
            ' A False result is treated as no stored row for this RoleValue. For example, a newly
            ' added KsefReadAllEw (108) with no stored row lands in the insert branch.
            lObjRet = lObjSecurityRole.FillByField("RoleValue", lObjSecurityRoleOrg.RoleValue)
            If lObjRet.BResult = False Then
                ' Saves the catalogue object itself, which carries the role's value, name and
                ' description.
                lObjRet = lObjSecurityRoleOrg.Save()
                If lObjRet.BResult = False Then
                    Exit For
                Else
                    lBlnIsChanged = True
                End If
            ElseIf (lObjRet.BResult And (lObjSecurityRole.Nazwa <> lObjSecurityRoleOrg.Nazwa Or lObjSecurityRole.Opis <> lObjSecurityRoleOrg.Opis)) Then
                lObjSecurityRole.Nazwa = lObjSecurityRoleOrg.Nazwa
                lObjSecurityRole.Opis = lObjSecurityRoleOrg.Opis
                lObjRet = lObjSecurityRole.Save()
                If lObjRet.BResult = False Then
                    Exit For
                Else
                    lBlnIsChanged = True
                End If
            End If
        Next lObjSecurityRoleOrg

        ' Reloads the items so the collection reflects inserted and updated roles. After an early
        ' exit, lObjRet holds the failed result, so no reload happens even if earlier roles were
        ' saved. When the last role needed no change, lObjRet holds its successful lookup result,
        ' which lets the reload run.
        If (lBlnIsChanged = True And lObjRet.BResult = True) Then
            FillCollection(True)
        End If

        Return lObjRet
    End Function

    ''' <summary>
    ''' Linear search of the loaded items for the first one with the given RoleValue. Returns
    ''' Nothing when none matches, which is always the case for None.
    ''' </summary>
    Friend Function GetSecurityRole(ByVal lRoleValue As eRoleValue) As CSecurityRole
        Dim lObjSecurityRole As CSecurityRole = Nothing
        For Each lObjSecurityRole In Me
            If lObjSecurityRole.RoleValue = lRoleValue Then
                Return (lObjSecurityRole)
            End If
        Next lObjSecurityRole
        GetSecurityRole = Nothing
    End Function
End Class

''' <summary>
''' Collection of CSkladnik items from tbSkladniki, built through the same id and XML factory
''' pattern as the roles.
''' </summary>
Public Class CSkladniki
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return ("tbSkladniki")
    End Function

    ''' <summary>
    ''' Loads one item by id using this collection's database; the parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSkladnik(Db())
        lObjRet.Fill(lIntId)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' XML factory: the item is created with the parameterless constructor, so it gets neither the
    ''' database nor the parent, and is then filled from the element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSkladnik
        lObjRet.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' Overrides the ordering clause with the Sort column, which is the order ItemByNazwa walks
    ''' when it looks for the first match.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return ("ORDER BY Sort")
    End Function

    ''' <summary>
    ''' Returns the first loaded item whose Nazwa equals the argument, or Nothing when no item
    ''' matches. When names repeat, only the earliest match in collection order can be reached this
    ''' way.
    ''' </summary>
    Friend Function ItemByNazwa(ByVal lStrNazwa As String) As CBaseDbObjectItem
        'Zwraca obiekt o zadnym tekście nazwy
        Dim lObjItem As CBaseDbObjectItem

        For Each lObjItem In Me
            If lObjItem.Nazwa = lStrNazwa Then
                Return (lObjItem)
            End If
        Next lObjItem

        Return (Nothing)
    End Function
End Class

''' <summary>
''' Collection of CSlownik items from tbSlowniki. Besides scanning loaded items, it offers lookups
''' by type that go through the database instead of the collection.
''' </summary>
Public Class CSlowniki
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return ("tbSlowniki")
    End Function

    ''' <summary>
    ''' Loads one item by id using this collection's database; the parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSlownik(Db())
        lObjRet.Fill(lIntId)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' XML factory: the item is created with the parameterless constructor, without database or
    ''' parent, and filled from the element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRet As CBaseDbObject

        lObjRet = New CSlownik
        lObjRet.FillObjectFromXml(lObjXmlElement)

        GetDbObjectItem = lObjRet
    End Function

    ''' <summary>
    ''' Does not search the loaded items. It fills a new CSlownik through FillByAny, using a filter
    ''' built from the enum's integer value; for example, a type whose value is 2 yields "Typ = 2".
    ''' Returns that object on success and Nothing when FillByAny fails. With several rows of one
    ''' type, FillByAny decides which one is returned.
    ''' </summary>
    Friend Function GetAnySlownik(ByVal lTyp As CSlownik.eTypSlownika) As CSlownik
        Dim lObjSlownik As CSlownik

        lObjSlownik = New CSlownik
        If (lObjSlownik.FillByAny("Typ = " & CType(lTyp, Integer)).BResult) Then
            Return (lObjSlownik)
        Else
            Return (Nothing)
        End If
    End Function

    ''' <summary>
    ''' Delegates unchanged to GetAnySlownik, so both names give the same result, including Nothing
    ''' when no row of that type exists.
    ''' </summary>
    Friend Function GetByTyp(ByVal lTyp As CSlownik.eTypSlownika) As CSlownik
        Return (GetAnySlownik(lTyp))
    End Function

    ''' <summary>
    ''' Scans the loaded items for the first one whose Nazwa and Typ both match, and returns Nothing
    ''' otherwise. Unlike GetAnySlownik, it only sees what the collection currently holds, not the
    ''' table.
    ''' </summary>
    Friend Function ItemByNazwaAndTyp(ByVal lStrNazwa As String, ByVal lTyp As CSlownik.eTypSlownika) As CSlownik
        'Zwraca obiekt o zadnym tekście nazwy i typie
        Dim lObjItem As CSlownik

        For Each lObjItem In Me
            If (lObjItem.Nazwa = lStrNazwa And lObjItem.Typ = lTyp) Then
                Return (lObjItem)
            End If
        Next lObjItem

        Return (Nothing)
    End Function
End Class
