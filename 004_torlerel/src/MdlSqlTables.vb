''' <summary>
''' Maps each table the program uses to the name it has in the database, so SQL can refer to tables
''' through one shared constant. Changing a value points every statement that uses that constant at
''' a different table. The constants are grouped by area: configuration and dictionaries,
''' accounting, rent, sales, e-mail, voting, fixed assets and KSeF documents.
''' </summary>
Module MdlSqlTables

    Public Const TB_GLOBAL_CONFIG = "tbGlobalConfig"

    ''' <summary>
    ''' Dictionary-style tables such as periods, bank accounts, countries, estates, buildings,
    ''' premises, units and VAT rates, which other areas point to.
    ''' </summary>
    Public Const TB_OKRESY As String = "tbOkresy"
    Public Const TB_RACHUNKI_BANKOWE As String = "tbRachunkiBankowe"
    Public Const TB_KRAJE As String = "tbKraje"
    Public Const TB_SLOWNIKI As String = "tbSlowniki"
    Public Const TB_POZYCJE_SLOWNIKOW As String = "tbPozycjeSlownikow"
    Public Const TB_SPOSOBY_ZAPLATY As String = "tbSposobyZaplaty"
    Public Const TB_OSIEDLA As String = "tbOsiedla"
    Public Const TB_NIERUCHOMOSCI As String = "tbNieruchomosci"
    Public Const TB_BUDYNKI As String = "tbBudynki"
    Public Const TB_LOKALE As String = "tbLokale"
    Public Const TB_TYPY_LOKALI As String = "tbTypyLokali"
    Public Const TB_STATUSY_LOKALI As String = "tbStatusyLokali"
    Public Const TB_JM As String = "tbJm"
    Public Const TB_ZESTAWY_SKLADNIKOW As String = "tbZestawySkladnikow"
    Public Const TB_TYPY_MIERNIKOW As String = "tbTypyMiernikow"
    Public Const TB_TEKSTY As String = "tbTeksty"
    Public Const TB_STAWKI_VAT As String = "tbStawkiVat"

    ''' <summary>
    ''' The constant name is longer than the table it names, "tbDokumenty". When tracing raw SQL or
    ''' database objects, search by the value.
    ''' </summary>
    Public Const TB_DOKUMENTY_KSIEGOWE As String = "tbDokumenty"
    Public Const TB_DOKUMENTY_VAT As String = "tbDokumentyVat"
    Public Const TB_REJESTRY_DOKUMENTOW = "tbRejestryDokumentow"
    Public Const TB_KONTA As String = "tbKonta"
    Public Const TB_RAPORTY_KS As String = "tbRaportyKs"
    Public Const TB_ZALACZNIKI_RAPORTOW_KS As String = "tbZalacznikiRaportowKs"
    Public Const TB_REJESTRY_ZALACZNIKOW_RAPORTOW_KS As String = "tbRejestryZalacznikowRaportowKs"
    Public Const TB_KONTA_ZALACZNIKOW_RAPORTOW_KS = "tbKontaZalacznikowRaportowKs"

    ''' <summary>
    ''' Rent-side tables: payers of premises, rent document types, documents and their lines,
    ''' components and settlements.
    ''' </summary>
    Public Const TB_PLATNICY_LOKALI As String = "tbPlatnicyLokali"
    Public Const TB_TYPY_DOKUMENTOW_CZYNSZOWYCH = "tbTypyDokumentowCzynszowych"
    Public Const TB_DOKUMENTY_CZYNSZOWE As String = "tbDokumentyCzynszowe"
    Public Const TB_POZYCJE_DOKUMENTOW_CZYNSZOWYCH As String = "tbPozycjeDokumentowCzynszowych"
    Public Const TB_POZYCJE_DOKUMENTOW_CZYNSZOWYCH_SRC As String = "tbPozycjeDokumentowCzynszowychSrc"
    Public Const TB_SKLADNIKI As String = "tbSkladniki"
    Public Const TB_SKLADNIKI_ROZLICZEN As String = "tbSkladnikiRozliczen"
    Public Const TB_ROZLICZENIA As String = "tbRozliczenia"

    ''' <summary>
    ''' Sales tables: document kinds, documents, their lines and source lines, goods, defects and
    ''' their types, and energy certificates.
    ''' </summary>
    Public Const TB_RODZAJE_DOKUMENTOW_SPRZEDAZY As String = "tbRodzajeDokumentowSprzedazy"
    Public Const TB_DOKUMENTY_SPRZEDAZY As String = "tbDokumentySprzedazy"
    Public Const TB_POZYCJE_DOKUMENTOW_SPRZEDAZY As String = "tbPozycjeDokumentowSprzedazy"
    Public Const TB_POZYCJE_DOKUMENTOW_SPRZEDAZY_SRC As String = "tbPozycjeDokumentowSprzedazySrc"
    Public Const TB_TOWARY As String = "tbTowary"
    Public Const TB_USTERKI As String = "tbUsterki"
    Public Const TB_TYPY_USTEREK As String = "tbTypyUsterek"
    Public Const TB_SWIADECTWA_ENERGETYCZNE As String = "tbSwiadectwaEnergetyczne"

    ''' <summary>
    ''' Three related tables for outgoing e-mail: the message, its recipients and its attachments.
    ''' Each part keeps its own table.
    ''' </summary>
    Public Const TB_PRZESYLKI_EMAIL As String = "tbPrzesylkiEmail"
    Public Const TB_ADRESACI_PRZESYLEK_EMAIL As String = "tbAdresaciPrzesylekEmail"
    Public Const TB_ZALACZNIKI_PRZESYLEK_EMAIL As String = "tbZalacznikiPrzesylekEmail"

    Public Const TB_FORMATY_WB_CSV As String = "tbFormatyWbCsv"

    ''' <summary>
    ''' Voting tables: votes held, individual votes, and the premises tied to each vote.
    ''' </summary>
    Public Const TB_GLOSOWANIA As String = "tbGlosowania"
    Public Const TB_GLOSY As String = "tbGlosy"
    Public Const TB_LOKALE_GLOSOW As String = "tbLokaleGlosow"

    ''' <summary>
    ''' The constant name is spelled differently from its value. Code must use the constant, and the
    ''' database sees "tbSrodkiTrwale".
    ''' </summary>
    Public Const TB_SRODKI_TRAWALE As String = "tbSrodkiTrwale"
    Public Const TB_GRUPY_ST As String = "tbGrupyST"
    Public Const TB_PODGRUPY_ST As String = "tbPodgrupyST"
    Public Const TB_SPOSOBY_NABYCIA_ST As String = "tbSposobyNabyciaST"
    Public Const TB_PRZYCZYNY_LIKWIDACJI_ST As String = "tbPrzyczynyLikwidacjiST"
    Public Const TB_MIEJSCA_UZYTKOWANIA_ST As String = "tbMiejscaUzytkowaniaST"
    Public Const TB_RODZAJE_DOKUMENTOW_ST As String = "tbRodzajeDokumentowST"
    Public Const TB_METODY_AMORTYZACJI_ST As String = "tbMetodyAmortyzacjiST"
    Public Const TB_DOKUMENTY_ST As String = "tbDokumentyST"
    Public Const TB_DOKUMENTY_KSEF_DOK_ST As String = "tbDokumentyKsefDokST"

    ''' <summary>
    ''' Posting schemes for fixed assets are built in three levels: scheme, scheme line, and entry
    ''' of a scheme line.
    ''' </summary>
    Public Const TB_SCHEMATY_KS_ST As String = "tbSchematyKsST"
    Public Const TB_POZYCJE_SCHEMATOW_KS_ST As String = "tbPozycjeSchematowKsST"
    Public Const TB_ZAPISY_POZYCJI_SCHEMATOW_KS_ST As String = "tbZapisyPozycjiSchematowKsST"

    ''' <summary>
    ''' Tables for KSeF services, KSeF documents and the third subjects attached to them.
    ''' </summary>
    Public Const TB_KSEF_SERVICES As String = "tbKsefServices"
    Public Const TB_DOKUMENTY_KSEF As String = "tbDokumentyKsef"
    Public Const TB_DOKUMENTY_KSEF_THIRD_SUBJECTS As String = "tbDokumentyKsefThirdSubjects"

    Public Const TB_ZADANIA_KSEF As String = "tbZadaniaKsef"
    Public Const TB_DOKUMENTY_ZADANIA_KSEF As String = "tbDokumentyZadaniaKsef"
    Public Const TB_WZORCE_DOK_KSEF As String = "tbWzorceDokKsef"
    Public Const TB_POZYCJE_WZORCOW_DOK_KSEF As String = "tbPozycjeWzorcowDokKsef"
    Public Const TB_ZAPISY_WZORCOW_DOK_KSEF As String = "tbZapisyWzorcowDokKsef"
    Public Const TB_KWOTY_ZAPISOW_WZORCOW_DOK_KSEF As String = "tbKwotyZapisowWzorcowDokKsef"

End Module
