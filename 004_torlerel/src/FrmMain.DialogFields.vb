' Holds FrmMain's references to the login, filter, backup, registration and other dialog forms it
' works with. Each is declared WithEvents, so FrmMain methods can handle that form's events
' through Handles clauses. These fields are private instance state shared by every part of the
' partial class.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Fields - Forms"

    ''' <summary>
    ''' Assigning a new form to a WithEvents field moves its Handles-bound handlers to that instance
    ''' and unhooks them from the one it replaces. Setting a field to Nothing detaches them.
    ''' </summary>
    Private WithEvents fLogin As frmLogin
    Private WithEvents fFiltrObrotyCechZapisow As frmFiltrObrotyCechZapisow
    Private WithEvents fFiltrObrotySalda As frmFiltrObrotySalda
    Private WithEvents fFiltrDokumentyKsiegowe As frmFiltrDokumentyKsiegowe
    Private WithEvents fFiltrKartotekaKonta As frmFiltrKartotekaKonta
    Private WithEvents fFiltrKartotekaKontaPoza As frmFiltrKartotekaKontaPoza
    Private WithEvents fFiltrDziennik As frmFiltrDziennik
    Private WithEvents fFiltrDokumentyVat As frmFiltrDokumentyVat
    Private WithEvents fFiltrDokumentyCzynszowe As frmFiltrDokumentyCzynszowe
    Private WithEvents fFiltrDokumentyPozaksiegowe As frmFiltrDokumentyPozaksiegowe
    Private WithEvents fFiltrRozrachunkiKs As frmFiltrRozrachunkiKs
    Private WithEvents fFiltrRozrachunkiPoza As frmFiltrRozrachunkiPoza
    Private WithEvents fFiltrRozrachunkiKsPozSlAll As frmFiltrRozrachunkiKsPozSlAll
    Private WithEvents fFiltrRozliczenia As frmFiltrRozliczenia
    Private WithEvents fFiltrOdczyty As frmFiltrOdczyty
    Private WithEvents fFiltrRaportyKasowe As frmFiltrRaportyKasowe
    Private WithEvents fFiltrPaczkiPolecenPrzelewu As frmFiltrPaczkiPolecenPrzelewu
    Private WithEvents fFiltrDokumentyMagazynowe As frmFiltrDokumentyMagazynowe
    Private WithEvents fFiltrDokumentySprzedazy As frmFiltrDokumentySprzedazy
    Private WithEvents fFiltrSprawy As frmFiltrSprawy
    Private WithEvents fFiltrSprawyUser As frmFiltrMojeSprawy
    ''' <summary>
    ''' Both fields use frmFiltrUmowy, but a Handles clause names one field, so a handler bound to
    ''' fFiltrUmowy reacts only to the instance stored there and not to the one in fFiltrUmowyTech.
    ''' </summary>
    Private WithEvents fFiltrUmowy As frmFiltrUmowy
    Private WithEvents fFiltrUmowyTech As frmFiltrUmowy
    Private WithEvents fFiltrSwiadectwaEnergetyczne As FrmFiltrSwiadectwaEnergetyczne
    Private WithEvents fFiltrCzlonkowie As frmFiltrCzlonkowie
    Private WithEvents fFiltrPrzesylkiEmail As frmFiltrPrzesylkiEmail
    Private WithEvents fFiltrSrodkiTrwale As FrmFiltrSrodkiTrwale
    Private WithEvents fFiltrDokumentyST As FrmFiltrDokumentyST
    Private WithEvents fFiltrDokumentyKsef As FrmFiltrDokumentyKsef
    Private WithEvents fFiltrZadaniaKsef As FrmFiltrZadaniaKsef
    Private WithEvents fEwidencje As frmEwidencje
    Private WithEvents fLicenseOwner As frmLicenseOwner
    Private WithEvents fLogOnInfo As frmLogOnInfo
    Private WithEvents fBackupFile As frmBackupFile
    ''' <summary>
    ''' Three fields share frmSqlServerFolders. Keeping them apart lets each instance's events reach
    ''' separate handlers.
    ''' </summary>
    Private WithEvents fCfgBackupFile As frmSqlServerFolders
    Private WithEvents fRestoreFile As frmSqlServerFolders
    Private WithEvents fDatabaseBackupFile As frmSqlServerFolders
    Private WithEvents fRegister As frmRegister
    Private WithEvents fPvRegister As frmPvRegister
    Private WithEvents fNaliczanie As frmNaliczanie

#End Region 'Fields - Forms

End Class
