Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field order here has no effect on menu order. Items appear in the order they are added to
    ''' their PVContextMenu, so the grouping of names in this list does not show which menu an item
    ''' ends up in.
    ''' </summary>
    Friend CtxMnuPomocOProgramie As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' These fields are declared without WithEvents, so no method of FrmMain can attach to their
    ''' events with a Handles clause. Any event handling for these items has to be wired with
    ''' AddHandler on the instance. A handler wired that way stays with that object even if the
    ''' field is later pointed at another one.
    ''' </summary>
    Friend CtxMnuPomocPomoc As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' No field here creates an object, since none uses New. Each one holds Nothing until some part
    ''' of this partial class assigns an instance. Reading a member through a field before that
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Friend CtxMnuPomocEmail As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPomocTel As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Separators are declared with the same CMenuItem type as the command entries. Code that
    ''' gathers these fields by declared type, through reflection or a typed loop, gets the
    ''' separators together with the commands and has to tell them apart some other way.
    ''' </summary>
    Friend CtxMnuPomocSep01 As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' The login and logout entries are two independent fields. Nothing in their declarations links
    ''' their Enabled or Visible state. Any rule that only one of them is usable at a time has to be
    ''' kept by the code that sets them.
    ''' </summary>
    Friend CtxMnuProgramLogin As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramLogout As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramSep01 As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Because the field is Friend, any type in the same assembly can read it or assign a different
    ''' object to it. Code outside the assembly cannot. Reassigning it changes only this reference;
    ''' by the rules of the language, that does not remove the earlier object from any menu it was
    ''' already added to.
    ''' </summary>
    Friend CtxMnuProgramExit As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiSlowniki As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' This field and CtxMnuKsiegiDefPlanKont are separate declarations. Setting a property through
    ''' one reaches the other only if both were assigned the same instance.
    ''' </summary>
    Friend CtxMnuKartotekiPlanKont As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiKraje As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaOkresy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiRejestryDokumentow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiRejestryVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDokumenty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaUsers As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiBo As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiRodzajeOdsetek As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaGlobalConfig As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKartKonta As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Separators in a group are told apart only by their numeric suffix. A new separator in the
    ''' same group needs a suffix not yet used there, or the declaration clashes with an existing
    ''' field.
    ''' </summary>
    Friend CtxMnuKsiegiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiObrotySalda As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDziennik As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDokumentyVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiStawkiVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiTypyVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeZasoby As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefOsiedla As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefNieruchomosci As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefTypyLokali As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSkladniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefJm As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefZestawy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefBudynki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefTypyNaliczen As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' A declaration inside the designer region is still an ordinary Friend field. Keeping its name
    ''' unchanged matters, because every reference to it elsewhere in the assembly uses this exact
    ''' identifier.
    ''' </summary>
    Friend CtxMnuPomocLicencja As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDokumenty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiRachunkiBankowe As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDokumenty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefTypy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefKonta As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiRozrachunki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaEwidencje As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaLicenseOwner As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' The backup and restore entries at this point are distinct from CtxMnuProgramBackupAll,
    ''' CtxMnuProgramBackupAllDB and CtxMnuProgramRestoreAll. Each of these names holds its own
    ''' reference, so changing the state of one leaves the others as they were.
    ''' </summary>
    Friend CtxMnuProgramBackup As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramRestore As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaCfgBackup As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaRozrach As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaKartotekaKonta As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefTypyMiernikow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefTypyRozliczen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiTeksty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKartotekiSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeRozliczenia As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaSaldaKont As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNarzedziaDefault As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNarzedziaImport55 As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Three register entries are declared in a row: CtxMnuUstawieniaRegister,
    ''' CtxMnuUstawieniaPVRegister and CtxMnuProgramPvRegister. Their names differ by more than
    ''' letter case, so they are three separate fields, each needing its own assignment.
    ''' </summary>
    Friend CtxMnuUstawieniaRegister As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaPVRegister As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramPvRegister As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so this name is the same identifier as
    ''' CtxMnuCzynszeSep03. Declaring CtxMnuCzynszeSep03 in any part of this partial class would be
    ''' a duplicate declaration. References to this field written with either casing all resolve to
    ''' this field.
    ''' </summary>
    Friend CtxMnuCzynszesep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeNaliczanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiRaporty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaRaporty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefKasy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefWzorce As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechZasoby As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechNewUsterka As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefInstalacje As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefTypyRemontow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefTypyUsterek As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechUsterki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechRemonty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechInstalacje As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Import entries are spread over CtxMnuNarzedziaImport55, CtxMnuNarzedziaImportAltador and
    ''' CtxMnuNarzedziaImportData. They are independent references, so enabling or hiding one does
    ''' not affect the others.
    ''' </summary>
    Friend CtxMnuNarzedziaImportAltador As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefRaportyRozliczen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetAkt As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetCfg As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaPrzelewy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefSekcjeSpr As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' CtxMnuProgramBackupAll and CtxMnuProgramBackupAllDB share a prefix but are different
    ''' identifiers. Renaming either one must not make it collide with the other.
    ''' </summary>
    Friend CtxMnuProgramBackupAll As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' The KsiegiDef group repeats several names found in the Kartoteki group, such as PlanKont,
    ''' RejestryDokumentow, RachunkiBankowe, RodzajeOdsetek and Kraje. Each of these is still its
    ''' own field, so a change meant to apply to both has to be made through both fields.
    ''' </summary>
    Friend CtxMnuKsiegiDefPlanKont As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefRejestryDokumentow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefRachunkiBankowe As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefRodzajeOdsetek As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefRejestryVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefTypyPodatkuVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefStawkiPodatkuVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefSlowniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefKraje As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefTresciPism As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' The EwPozaDef separators run from Sep01 to Sep04. Every suffix is unique within the group,
    ''' as the one-identifier-per-name rule requires.
    ''' </summary>
    Friend CtxMnuEwPozaDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefRejestryVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefStawkiVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefTypyVat As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefRachunkiBankowe As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefRodzajeOdsetek As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefSlowniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefKraje As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwPozaDefTresciPism As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSlowniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefTresciPism As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechDefSlowniki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefWzorceDokKs As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaDokZewnCfg As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwidencjaSearch As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwidencjaZmienRok As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwidencjaSep01 As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' CtxMnuProgramRestoreAll is declared far from CtxMnuProgramRestore. How close two
    ''' declarations sit in this list shows nothing about how the two items relate.
    ''' </summary>
    Friend CtxMnuProgramRestoreAll As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeRozrachunki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefMagazyny As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefRodzajeDokumentowSprzedazy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefRodzajeDokumentowMagazynowych As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefGrupyTowarow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDefTowary As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDokumentyMagazynowe As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSprzedazMagazynDokumentySprzedazy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNarzedziaImportData As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Several groups have a field ending in Definiowanie, and each is a separate CMenuItem
    ''' reference. Items whose names carry Def belong to no group by the type system; any nesting
    ''' beneath these entries comes only from how the items are added.
    ''' </summary>
    Friend CtxMnuSekretariatSprawy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSekretariatUmowy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSekretariatDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSekretariatDefRejestrySpraw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSekretariatDefRejestryUmow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSekretariatSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechRejUmow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiCzlonkowie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiDefRodzajeCzlonkow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiDefStatusyLokali As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialCzlonkowskiDefRodzajeOsobLokali As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefKluczePodzKosztow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeGlosowania As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetDokumentyElvonix As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeDefSposobyZaplaty As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' CtxMnuCzynszeDefSposobyZaplaty and CtxMnuSprzedazMagazynDefSposobyZaplaty have matching
    ''' endings but distinct prefixes, so they are two fields. Code that updates one has no effect
    ''' on the other.
    ''' </summary>
    Friend CtxMnuSprzedazMagazynDefSposobyZaplaty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuINetChangePwd As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiJpk1 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiSprKrs As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiGlobalImport As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiSep05 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefGrupuCechZapisow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiObrotyCechZapisow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCzynszeOdczyty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaPoleceniaZaplaty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefBanki As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefFormatyEkspPP As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKasaDefSep01 As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Names ending in AllEw, here and in the Ewidencja and KsiegiKsef groups, are plain
    ''' identifiers. The type of the field carries nothing that marks them differently from the
    ''' rest.
    ''' </summary>
    Friend CtxMnuDzialTechUsterkiAllEw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuUstawieniaFolderyPrzesylekEmail As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMojeMojeSprawy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMojePrzesylkiEmail As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKalkulatorOdsetek As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefOpisyPozycjiDokumentow As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefFormatyWbCsv As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDzialTechSwiadectwaEnergetyczne As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuProgramBackupAllDB As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuEwidencjaSearchAllEw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDokumenty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTSrodkiTrwale As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Names are used exactly as declared, spelling included. Any reference to this field, or to
    ''' CtxMnuSTDefPrzyczynyLikwidascjiST and CtxMnuKsiegiDefGrupuCechZapisow, must use that same
    ''' spelling. A respelled reference names a different identifier and does not compile unless
    ''' such a field exists.
    ''' </summary>
    Friend CtxMnuSTDefGupyST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefPodGrupyST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefSposobyNabyciaST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefMetodyAmortyzacjiST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefPrzyczynyLikwidascjiST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefRodzajeDokumentowST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefSchematyKsST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefiniowanie As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTDefMiejscaUzytkowaniaST As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSTSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefKontaKsZnaczmiki As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' CtxMnuKsiegiMnuKsef sits next to the KsiegiKsef entries, but the type system does not make
    ''' them its children. What each item is attached to depends only on which PVContextMenu it is
    ''' added to.
    ''' </summary>
    Friend CtxMnuKsiegiMnuKsef As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNarzedziaZadaniaKsef As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefDokumenty As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefKsiegiNieAllEw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefNieZatwAllEw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiKsefReadAllEw As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNarzedziaSprNip As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuKsiegiDefWzorceDokKsef As torlerel.PVContextMenu.CMenuItem
    ''' <summary>
    ''' Adding a new entry takes three steps: a field declared here, an instance assigned to it, and
    ''' that instance added to its PVContextMenu. Declaring the field alone puts nothing on screen.
    ''' </summary>
    Friend CtxMnuProgramChkDbVersion As torlerel.PVContextMenu.CMenuItem
#End Region

#Region "Funkcja BitBlt()"
    ''' <summary>
    ''' Win32 BitBlt copies an nWidth by nHeight block of pixels from the source device context to
    ''' the destination, combined as dwRop selects. Both handles must be live device contexts for
    ''' the whole call. A handle taken with Graphics.GetHdc must be released with ReleaseHdc before
    ''' that Graphics is drawn on again. A False result reports that the copy failed. Being Private,
    ''' it is reachable only from this class.
    ''' </summary>
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
#End Region

#Region "Zmienne formularzy podrzednych (d.p.)"

#End Region

End Class
