Imports torlerel.CSlownik
Imports System.Text
Imports System.IO
Imports torlerel.CKonto.eTypKonta

''' <summary>
''' Holds one row of tbPozycjeSlownikow in memory. The base class drives loading and saving through
''' the overrides below: SetSqlFields names the columns, FillObjectFromDb reads a row into the
''' fields, and SetSqlParams writes the fields back. BeforeUpdate and AfterUpdate wrap the row write
''' so that numbering and child collections are handled around it. The row's parent is the owning
''' CSlownik, reached through Parent and Slownik.
''' </summary>
Public Class CPozycjaSlownika
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Position of the entry within its dictionary. On insert, BeforeUpdate assigns it, and NrKonta
    ''' and NrKontaValue derive their text from it when they are empty or the entry is unsaved.
    ''' </summary>
    Private mvarNrWSlowniku As Integer = 0
    Private mvarNrKontaValue As String = ""
    Private mvarNrKonta As String = ""
    Private mvarKraj As CKraj
    Private mvarMiejscowosc As String = ""
    Private mvarUlica As String = ""
    Private mvarPoczta As String = ""
    Private mvarVat As Boolean = False
    Private mvarNrKontaBankowego As String = ""
    Private mvarNazwaBanku As String = ""
    Private mvarKodVatEu As String = ""
    Public KodTIN As String = ""
    ''' <summary>
    ''' Starts as "BRAK" rather than empty. The Nip getter restores that value whenever the field is
    ''' found empty.
    ''' </summary>
    Private mvarNip As String = "BRAK"
    Private mvarAkt As CApp.YesNo = CApp.YesNo.Yes
    Private mvarRachunekBankowyZ As CRachunekBankowy
    Private mvarTelefon As String = ""
    Private mvarFax As String = ""
    Private mvarEmail As String = ""
    Private mvarINetUserName As String = ""
    Private mvarINetPwd As String = ""
    Private mvarINet As CApp.YesNo = CApp.YesNo.No
    Private mvarBankNazwa As String = ""
    Private mvarBankUlica As String = ""
    Private mvarBankPoczta As String = ""
    Private mvarBankSendInfo As CApp.YesNo = CApp.YesNo.No
    Private mvarEmailSendOplaty As CApp.YesNo = CApp.YesNo.No
    Private mvarTelefonKomorkowySms As String = ""
    Private mvarPesel As String = ""
    Private mvarRodzajCzlonka As CRodzajCzlonka = Nothing
    Private mvarCzlonek As CApp.YesNo = CApp.YesNo.No
    Private mvarCzlSkreslony As CApp.YesNo = CApp.YesNo.No
    Private mvarCzlNumer As String = ""
    ''' <summary>
    ''' Defaults to today's date with no time part. FillObjectFromDb overwrites it only when the
    ''' column is not DBNull, so a null date in the row leaves the date on which the object was
    ''' created.
    ''' </summary>
    Private mvarCzlDataPrzyjecia As Date = Now.Date
    Private mvarCzlPodstawaPrzyjecia As String = ""
    Private mvarCzlDataSkreslenia As Date = Now.Date
    Private mvarCzlPodstawaSkreslenia As String = ""
    Private mvarCzlInfDod As String = ""

    ''' <summary>
    ''' The public fields from here on are read and written directly by FillObjectFromDb and
    ''' SetSqlParams, with no property wrapper or validation.
    ''' </summary>
    Public InfoLokal As String = ""
    Public Sort As Integer = 0
    Public EksportDokSprz As CApp.YesNo = CApp.YesNo.No
    Public PodmiotPowiazany As CApp.YesNo = CApp.YesNo.No
    Public NrEORI As String = ""
    ''' <summary>
    ''' New entries start as Krajowy. Loading a row overwrites this with the stored Typ value.
    ''' </summary>
    Public Typ As ETyp = ETyp.Krajowy
    Public NrVatUE As String = ""
    Public NrID As String = ""
    Public NrIDKodKraju As String = ""
    Public JST As CApp.YesNo = CApp.YesNo.No
    Public GV As CApp.YesNo = CApp.YesNo.No
    Public IDWew As String = ""

    '=================================================================
    'Nowe typy od styczej 2022 r w zwiazku z fakturami ustrukturyzowanymi
    '=================================================================
    Public Podmiot3Rola As CKsefEnums.EPodmiot3Rola = CKsefEnums.EPodmiot3Rola.Brak
    Public Podmiot3RodzajIden As CKsefEnums.EPodmiot3RodzajIden = CKsefEnums.EPodmiot3RodzajIden.Nip
    '=================================================================
    'koniec Nowe typy od styczej 2022 r w zwiazku z fakturami ustrukturyzowanymi
    '=================================================================
    Private mvarRachunkiBankowe As New CRachunkiBankowePozycjiSlownika(Me)
    Private mvarAdresyEmail As New CAdresyEmailPozycjiSlownika(Me)
    ''' <summary>
    ''' Base constructor only. The field initializers, including both child collections, run here;
    ''' Db and Parent are left unset.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Assigns Db and then replaces the two collections that the field initializers already
    ''' created, so the replacements are created after Db is set.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
        mvarRachunkiBankowe = New CRachunkiBankowePozycjiSlownika(Me)
        mvarAdresyEmail = New CAdresyEmailPozycjiSlownika(Me)
    End Sub
    ''' <summary>
    ''' Sets Parent after the Db constructor has run. SetSqlParams reads Parent.Id, so an entry
    ''' built without a parent cannot be inserted or updated.
    ''' </summary>
    Friend Sub New(lObjDb As CDb, lObjParent As CBaseDbObject)
        MyClass.New(lObjDb)
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Loads the row only for a positive Id; zero or a negative Id gives an empty, unsaved entry.
    ''' This overload assigns no Db of its own before Fill.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so FillObjectFromDb sees it already set and skips loading
    ''' the dictionary from IdSlownika.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbPozycjeSlownikow"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CPozycjaSlownika"
    End Function
    Public Overrides Function FriendName() As String
        Return "Pozycja słownika"
    End Function
    ''' <summary>
    ''' Column list for this table, added after the base class's columns. Each name here has a
    ''' matching parameter in SetSqlParams and a matching read in FillObjectFromDb, so all three
    ''' must change together when a column is added.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdSlownika")
        lTbFields.Add("NrWSlowniku")
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("NrKonta")
        lTbFields.Add("IdKraju")
        lTbFields.Add("Miejscowosc")
        lTbFields.Add("Ulica")
        lTbFields.Add("Poczta")
        lTbFields.Add("Vat")
        lTbFields.Add("NrKontaBankowego")
        lTbFields.Add("NazwaBanku")
        lTbFields.Add("Nip")
        lTbFields.Add("KodVatEu")
        lTbFields.Add("KodTIN")
        lTbFields.Add("Akt")
        lTbFields.Add("IdRachunkuBankowegoZ")
        lTbFields.Add("Telefon")
        lTbFields.Add("Fax")
        lTbFields.Add("Email")
        lTbFields.Add("INet")
        lTbFields.Add("INetUserName")
        lTbFields.Add("INetPwd")
        lTbFields.Add("UniId")
        lTbFields.Add("BankNazwa")
        lTbFields.Add("BankUlica")
        lTbFields.Add("BankPoczta")
        lTbFields.Add("BankSendInfo")
        lTbFields.Add("EmailSendOplaty")
        lTbFields.Add("TelefonKomorkowySms")
        lTbFields.Add("Pesel")
        lTbFields.Add("IdRodzajuCzlonka")
        lTbFields.Add("Czlonek")
        lTbFields.Add("CzlSkreslony")
        lTbFields.Add("CzlNumer")
        lTbFields.Add("CzlDataPrzyjecia")
        lTbFields.Add("CzlPodstawaPrzyjecia")
        lTbFields.Add("CzlDataSkreslenia")
        lTbFields.Add("CzlPodstawaSkreslenia")
        lTbFields.Add("CzlInfDod")
        lTbFields.Add("InfoLokal")
        lTbFields.Add("Sort")
        lTbFields.Add("EksportDokSprz")
        lTbFields.Add("PodmiotPowiazany")
        lTbFields.Add("NrEORI")
        lTbFields.Add("Typ")
        lTbFields.Add("NrVatUE")
        lTbFields.Add("NrID")
        lTbFields.Add("NrIDKodKraju")
        lTbFields.Add("IDWew")
        lTbFields.Add("JST")
        lTbFields.Add("GV")
        lTbFields.Add("Podmiot3Rola")
        lTbFields.Add("Podmiot3RodzajIden")
    End Sub
    ''' <summary>
    ''' Copies one row into the fields. Lookup objects (parent dictionary, country, source bank
    ''' account, member kind) are built and filled from their ids, while plain columns are assigned
    ''' directly. Plain columns such as Ulica or Nip cannot hold DBNull, because assigning DBNull to
    ''' a String or enum field throws.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent dictionary is loaded from IdSlownika only when no Parent was supplied by the
        ' constructor. An entry loaded through a collection therefore keeps the caller's parent
        ' object.
        If IsNothing(Parent) And Not IsDBNull(lObjRow.Item("IdSlownika")) Then
            Parent = New CSlownik(Db)
            Parent.Fill(lObjRow.Item("IdSlownika"))
        End If
        mvarNrWSlowniku = lObjRow.Item("NrWSlowniku")
        mvarNrKonta = lObjRow.Item("NrKonta")
        mvarNrKontaValue = lObjRow.Item("NrKontaValue")
        ' A null IdKraju clears any previously loaded country, so refilling an object never keeps
        ' a stale country.
        If Not IsDBNull(lObjRow.Item("IdKraju")) Then
            mvarKraj = New CKraj(Db)
            mvarKraj.Fill(lObjRow.Item("IdKraju"))
        Else
            mvarKraj = Nothing
        End If
        mvarMiejscowosc = lObjRow.Item("Miejscowosc")
        mvarUlica = lObjRow.Item("Ulica")
        mvarPoczta = lObjRow.Item("Poczta")
        mvarVat = lObjRow.Item("Vat")
        mvarNrKontaBankowego = lObjRow.Item("NrKontaBankowego")
        mvarNazwaBanku = lObjRow.Item("NazwaBanku")
        mvarNip = lObjRow.Item("Nip")
        mvarKodVatEu = lObjRow.Item("KodVatEu")
        KodTIN = lObjRow.Item("KodTIN")
        mvarAkt = lObjRow.Item("Akt")
        If Not IsDBNull(lObjRow.Item("IdRachunkuBankowegoZ")) Then
            mvarRachunekBankowyZ = New CRachunekBankowy(Db)
            mvarRachunekBankowyZ.Fill(lObjRow.Item("IdRachunkuBankowegoZ"))
        Else
            mvarRachunekBankowyZ = Nothing
        End If
        mvarTelefon = lObjRow.Item("Telefon")
        mvarFax = lObjRow.Item("Fax")
        mvarEmail = lObjRow.Item("Email")
        mvarINet = lObjRow.Item("INet")
        mvarINetUserName = lObjRow.Item("INetUserName")
        mvarINetPwd = lObjRow.Item("INetPwd")
        UniId = lObjRow.Item("UniId")
        mvarBankNazwa = lObjRow.Item("BankNazwa")
        mvarBankUlica = lObjRow.Item("BankUlica")
        mvarBankPoczta = lObjRow.Item("BankPoczta")
        mvarBankSendInfo = lObjRow.Item("BankSendInfo")
        mvarEmailSendOplaty = lObjRow.Item("EmailSendOplaty")
        mvarTelefonKomorkowySms = lObjRow.Item("TelefonKomorkowySms")
        mvarPesel = lObjRow.Item("Pesel")
        mvarCzlonek = lObjRow.Item("Czlonek")
        ' The member kind is loaded only for members. If Czlonek is No, a stored IdRodzajuCzlonka
        ' is ignored and RodzajCzlonka becomes Nothing, matching SetSqlParams, which writes null
        ' in that case.
        If Not IsDBNull(lObjRow.Item("IdRodzajuCzlonka")) And mvarCzlonek = CApp.YesNo.Yes Then
            mvarRodzajCzlonka = New CRodzajCzlonka(Db)
            mvarRodzajCzlonka.Fill(lObjRow.Item("IdRodzajuCzlonka"))
        Else
            mvarRodzajCzlonka = Nothing
        End If
        mvarCzlSkreslony = lObjRow.Item("CzlSkreslony")
        mvarCzlNumer = lObjRow.Item("CzlNumer")
        If Not IsDBNull(lObjRow.Item("CzlDataPrzyjecia")) Then mvarCzlDataPrzyjecia = lObjRow.Item("CzlDataPrzyjecia")
        mvarCzlPodstawaPrzyjecia = lObjRow.Item("CzlPodstawaPrzyjecia")
        If Not IsDBNull(lObjRow.Item("CzlDataSkreslenia")) Then mvarCzlDataSkreslenia = lObjRow.Item("CzlDataSkreslenia")
        mvarCzlPodstawaSkreslenia = lObjRow.Item("CzlPodstawaSkreslenia")
        mvarCzlInfDod = lObjRow.Item("CzlInfDod")

        InfoLokal = lObjRow.Item("InfoLokal")
        Sort = lObjRow.Item("Sort")
        EksportDokSprz = lObjRow.Item("EksportDokSprz")
        PodmiotPowiazany = lObjRow.Item("PodmiotPowiazany")
        NrEORI = lObjRow.Item("NrEORI")
        Typ = lObjRow.Item("Typ")
        NrVatUE = lObjRow.Item("NrVatUE")
        NrID = lObjRow.Item("NrID")
        NrIDKodKraju = lObjRow.Item("NrIDKodKraju")
        JST = lObjRow.Item("JST")
        GV = lObjRow.Item("GV")
        IDWew = lObjRow.Item("IDWew")

        '=================================================================
        'Nowe typy od styczej 2022 r w zwiazku z fakturami ustrukturyzowanymi
        '=================================================================
        Try
            Podmiot3Rola = lObjRow.Item("Podmiot3Rola")
            Podmiot3RodzajIden = lObjRow.Item("Podmiot3RodzajIden")
        Catch ex As Exception

        End Try
        '=================================================================
        'koniec Nowe typy od styczej 2022 r w zwiazku z fakturami ustrukturyzowanymi
        '=================================================================

        mvarRachunkiBankowe = New CRachunkiBankowePozycjiSlownika(Me)
        mvarAdresyEmail = New CAdresyEmailPozycjiSlownika(Me)
    End Sub
    ''' <summary>
    ''' Parameters are added only for Insert and Update; other command types get just the base
    ''' class's parameters. Lookup objects become their Id or DBNull.Value when absent.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSlownika", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrWSlowniku", mvarNrWSlowniku))
                ' Uses the NrKonta and NrKontaValue properties rather than the fields, so an empty
                ' value or an unsaved entry (Id = 0) is filled from NrWSlowniku before it is
                ' written.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", NrKontaValue))
                If Not IsNothing(mvarKraj) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKraju", mvarKraj.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKraju", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Miejscowosc", mvarMiejscowosc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ulica", mvarUlica))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poczta", mvarPoczta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Vat", mvarVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaBankowego", mvarNrKontaBankowego))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaBanku", mvarNazwaBanku))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nip", mvarNip))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodVatEu", mvarKodVatEu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KodTIN", KodTIN))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Akt", mvarAkt))
                If Not IsNothing(mvarRachunekBankowyZ) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRachunkuBankowegoZ", mvarRachunekBankowyZ.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRachunkuBankowegoZ", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Telefon", mvarTelefon))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Fax", mvarFax))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Email", mvarEmail))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INet", mvarINet))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetUserName", mvarINetUserName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetPwd", mvarINetPwd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BankNazwa", mvarBankNazwa))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BankUlica", mvarBankUlica))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BankPoczta", mvarBankPoczta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BankSendInfo", mvarBankSendInfo))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailSendOplaty", mvarEmailSendOplaty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TelefonKomorkowySms", mvarTelefonKomorkowySms))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Pesel", mvarPesel))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Czlonek", mvarCzlonek))
                ' The member kind id is written only when a kind is set and Czlonek is Yes;
                ' otherwise null. An entry switched to non-member therefore loses its stored kind
                ' on the next save.
                If Not IsNothing(mvarRodzajCzlonka) And mvarCzlonek = CApp.YesNo.Yes Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuCzlonka", mvarRodzajCzlonka.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuCzlonka", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlSkreslony", mvarCzlSkreslony))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlNumer", mvarCzlNumer))
                ' The admission date is stored only for members. The removal date below is stored
                ' only when CzlSkreslony is Yes; in all other cases the column is written as null
                ' even though the in-memory date keeps its value.
                If mvarCzlonek = CApp.YesNo.Yes Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlDataPrzyjecia", mvarCzlDataPrzyjecia))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlDataPrzyjecia", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlPodstawaPrzyjecia", mvarCzlPodstawaPrzyjecia))
                If mvarCzlSkreslony = CApp.YesNo.Yes Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlDataskreslenia", mvarCzlDataSkreslenia))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlDataskreslenia", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlPodstawaSkreslenia", mvarCzlPodstawaSkreslenia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CzlInfDod", mvarCzlInfDod))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InfoLokal", InfoLokal))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sort", Sort))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EksportDokSprz", EksportDokSprz))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PodmiotPowiazany", PodmiotPowiazany))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrEORI", NrEORI))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Typ))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrVatUE", NrVatUE))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrID", NrID))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrIDKodKraju", NrIDKodKraju))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@JST", JST))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@GV", GV))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IDWew", IDWew))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Podmiot3Rola", Podmiot3Rola))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Podmiot3RodzajIden", Podmiot3RodzajIden))
        End Select
    End Sub
    ''' <summary>
    ''' Runs before the row is written. Each step runs only while lRet.BResult holds, so the first
    ''' failing step stops the rest and its CRet is returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                ' Numbering happens only for a genuinely new row not tagged IMPORT_FROM_LAST_YEAR.
                ' Imported rows keep the NrWSlowniku and UniId they arrived with. NrWSlowniku is
                ' taken through GetNewMaxId scoped to this entry's dictionary; UniId is taken over
                ' the whole table.
                If lRet.BResult Then If Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then mvarNrWSlowniku = GetNewMaxId("NrWSlowniku", "WHERE IdSlownika = " & Parent.Id)
                If lRet.BResult Then If Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then UniId = GetNewMaxId("UniId", "")
            ' On delete, the child bank accounts and then the email addresses are emptied and
            ' saved before the row itself is removed. A failing save of the bank accounts skips
            ' the email step and is returned.
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    'Usuw rachunki bankowe
                    RachunkiBankowe.Clear()
                    lRet = RachunkiBankowe.Save()
                End If
                If lRet.BResult Then
                    'Usuwanie adresów email
                    AdresyEmail.Clear()
                    lRet = AdresyEmail.Save()
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' Runs after the row is written, so a newly inserted entry already has its Id when the
    ''' children are saved with Parent = Me.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                'Zapis rachunków bankowych
                If lRet.BResult Then
                    ' A collection is saved only when it holds items or has pending deletions. An
                    ' untouched, empty collection causes no database work. Bank accounts are saved
                    ' first, and their failure skips the email addresses.
                    If RachunkiBankowe.Count > 0 Or RachunkiBankowe.DeletedItems.Count > 0 Then
                        RachunkiBankowe.Parent = Me
                        lRet = RachunkiBankowe.Save()
                    End If
                End If
                'Zapis adresów email
                If lRet.BResult Then
                    If AdresyEmail.Count > 0 Or AdresyEmail.DeletedItems.Count > 0 Then
                        AdresyEmail.Parent = Me
                        lRet = AdresyEmail.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function
    ''' <summary>
    ''' Joins the license owner's INetKod, the current register's INetKod and INetUserName with no
    ''' separator. For example, "AB", "07" and "jk12" give "AB07jk12".
    ''' </summary>
    Public ReadOnly Property ElvonixFullINetUserKod() As String
        Get
            Return ObjApp.LicenseOwner.INetKod & ObjApp.Ewidencja.INetKod & INetUserName
        End Get
    End Property
    ''' <summary>
    ''' Sends this entry's full user code and its stored INetPwd to the pvinetksiegi service as a
    ''' one-row table ReSetPwd inside a DataSet UpdItem. lStrKodLO and lStrPwd are passed through as
    ''' the call's own credentials.
    ''' </summary>
    Friend Function ElvonixReSetPwd(lStrKodLO As String, lStrPwd As String) As CRet
        Dim lRet As New CRet
        Dim lStrRet As String = ""
        Dim lElvonixObj As pvinetksiegi
        Dim lObjDs As New DataSet("UpdItem")
        Dim lObjDt As New DataTable("ReSetPwd")

        lObjDt.Columns.Add(New DataColumn("FullINetUserKod", GetType(String)))
        lObjDt.Columns.Add(New DataColumn("INetPwd", GetType(String)))
        Dim lObjDr As DataRow

        lObjDr = lObjDt.NewRow
        lObjDr.Item("FullINetUserKod") = ElvonixFullINetUserKod
        lObjDr.Item("INetPwd") = INetPwd
        lObjDt.Rows.Add(lObjDr)

        lObjDs.Tables.Add(lObjDt)
        ' AcceptChanges marks the new row as Unchanged before the DataSet is sent.
        lObjDs.AcceptChanges()
        If lRet.BResult Then
            Try
                lElvonixObj = New pvinetksiegi(ObjApp.LicenseOwner.INetServiceName)
                lStrRet = lElvonixObj.UpdItem(lStrKodLO, lStrPwd, "ReSetPwd", lObjDs)
                ' Only a reply starting with "200" counts as success; any other reply text becomes
                ' the failure message. An exception from creating the client or from the call is
                ' turned into a failed CRet with its message.
                If Left(lStrRet, 3) <> "200" Then
                    lRet = New CRet(False, lStrRet)
                End If
            Catch ex As Exception
                lRet = New CRet(False, ex.Message)
            Finally
                lElvonixObj = Nothing
            End Try
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Derives a virtual account number from the source bank account (RachunekBankowyZ) and
    ''' NrWSlowniku, and stores it in NrKontaBankowego in memory only; nothing is saved here.
    ''' </summary>
    Friend Function CreateRachunekWirtualny() As CRet
        Dim lRet As New CRet
        Dim lObjRachunek As CBaseRachunekWirtualny
        Dim lStrMsg As String = ""
        Try
            ' Requires a saved entry (Id > 0) in a dictionary of type Wlasciciele. Either failure
            ' returns at once with a message and leaves NrKontaBankowego unchanged.
            If Not Id > 0 Then Return New CRet(False, "W pierwszej kolejności musisz utworzyć konto.")
            If Slownik.Typ <> CSlownik.eTypSlownika.Wlasciciele Then Return New CRet(False, "Rachunki wirtualne można utworzyć wyłącznie dla kont słownikowych właścicieli lokali.")
            ' If RachunekBankowyZ is Nothing, the NullReferenceException is caught below and
            ' reported as a generation failure with the exception's message.
            lObjRachunek = New CBaseRachunekWirtualny(RachunekBankowyZ.NrRachunku, NrWSlowniku)
            ' An empty BazowyNrKonta from CBaseRachunekWirtualny is treated as failure to build
            ' the number, and the old NrKontaBankowego is kept.
            If lObjRachunek.BazowyNrKonta = "" Then
                lRet = New CRet(False, "Nie można wygenerować numeru rachunku wirtualnego. Sprawdź definicje rachunku podstawowego.")
            Else
                NrKontaBankowego = lObjRachunek.NrRachunku
            End If
        Catch ex As Exception
            lRet = New CRet(False, "Nie można wygenerować numeru rachunku wirtualnego. " & ex.Message)
        End Try
        Return lRet
    End Function
    ''' <summary>
    ''' Adds to RachunkiBankowe one automatically assigned item for each settlement account of this
    ''' entry's dictionary that has a bank account. Pairs already present are skipped. The items are
    ''' only added in memory; AfterUpdate saves them when the entry is saved.
    ''' </summary>
    Friend Function PrzypiszRachunkiBankowe(lTypEwidencji As CEwidencja.eTypEwidencji, lUsunIstniejace As CApp.YesNo) As CRet
        Dim lRet As New CRet
        Dim lObjRba As CRachunekBankowyPozycjiSlownika
        Dim lDtKontaRozrachunkowe As DataTable
        Dim lDrKonto As DataRow
        Dim lIdKonta As Integer = 0
        Dim lIdRachunku As Integer = 0
        Dim lFItemExist As Boolean = False

        ' Pozaksiegowa reads tbKontaPozaksiegowe; every other register type reads tbKonta. Both
        ' queries keep rows with IdRachunkuBankowego > 0 and Rozrachunkowe = Yes, ordered by
        ' NrKontaValue.
        Select Case lTypEwidencji
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                lDtKontaRozrachunkowe = Db.GetDataTableBySql("SELECT Id AS IdKonta, IdRachunkuBankowego FROM tbKontaPozaksiegowe WHERE IdRachunkuBankowego > 0 AND IdSlownika = " & Slownik.Id & " AND Rozrachunkowe = " & CApp.YesNo.Yes & " ORDER BY NrKontaValue")
            Case Else
                lDtKontaRozrachunkowe = Db.GetDataTableBySql("SELECT Id AS IdKOnta, IdRachunkuBankowego FROM tbKonta WHERE IdRachunkuBankowego > 0 AND IdSlownika = " & Slownik.Id & " AND Rozrachunkowe = " & CApp.YesNo.Yes & " ORDER BY NrKontaValue")
        End Select
        ' With no matching accounts a failed CRet is returned, and existing items are left
        ' untouched even when lUsunIstniejace is Yes. Existing items are cleared only when there
        ' is something to put in their place.
        If lDtKontaRozrachunkowe.Rows.Count = 0 Then
            lRet = New CRet(False, "Brak kont rozrachunkowych dla tego słownika!")
        Else
            If lUsunIstniejace = CApp.YesNo.Yes Then RachunkiBankowe.Clear()
        End If
        For Each lDrKonto In lDtKontaRozrachunkowe.Rows
            lFItemExist = False
            ' A row counts as already assigned when an existing item has both the same account Id
            ' and the same bank account Id. The same account with a different bank account
            ' therefore gets a second item.
            For Each lObjRba In RachunkiBankowe
                lIdKonta = lDrKonto.Item("IdKonta")
                lIdRachunku = lDrKonto.Item("IdRachunkuBankowego")
                If lObjRba.Konto.Id = lIdKonta And lObjRba.RachunekBankowy.Id = lIdRachunku Then
                    lFItemExist = True
                    Exit For
                End If
            Next
            If Not lFItemExist Then
                lObjRba = Nothing
                lObjRba = New CRachunekBankowyPozycjiSlownika(Me)
                lObjRba.Auto = CApp.YesNo.Yes 'Automatycznie przypisany
                lObjRba.TypEwidencji = lTypEwidencji
                lObjRba.RachunekBankowy = New CRachunekBankowy(Db)
                lObjRba.RachunekBankowy.Fill(CInt(lDrKonto.Item("IdRachunkuBankowego")))
                Select Case lTypEwidencji
                    Case CEwidencja.eTypEwidencji.Pozaksiegowa
                        lObjRba.Konto = New CKontoPozaksiegowe(Db)
                        ' The account is filled with pozycja id 0. The pozycja-specific account
                        ' appears later through the item's own parent, not from this call.
                        CType(lObjRba.Konto, CKontoPozaksiegowe).FillIdKontaIdPozycjiSlownika(CInt(lDrKonto.Item("IdKonta")), 0)
                    Case Else
                        lObjRba.Konto = New CKonto(Db)
                        CType(lObjRba.Konto, CKonto).FillIdKontaIdPozycjiSlownika(CInt(lDrKonto.Item("IdKonta")), 0)
                End Select
                ' Bank accounts flagged RachunkiWirt get a per-entry virtual number from
                ' GetRachunekWirtualny; other bank accounts copy their own NrRachunku unchanged.
                If lObjRba.RachunekBankowy.RachunkiWirt = CApp.YesNo.Yes Then
                    'Rachunek wirtualny dla właścicieli lokali
                    lObjRba.NrRachunku = lObjRba.GetRachunekWirtualny(lObjRba.RachunekBankowy)
                Else
                    'Zwykły rachunek
                    lObjRba.NrRachunku = lObjRba.RachunekBankowy.NrRachunku
                End If
                RachunkiBankowe.Add(lObjRba)
            End If
        Next
        Return lRet
    End Function
    ''' <summary>
    ''' Returns one CKonto per row of V_KONTA_ALL linked to this entry's Id, ordered by
    ''' NrKontaValue. Each CKonto is built from the NrKontaValue string alone with an empty first
    ''' argument; no Id is loaded.
    ''' </summary>
    Friend Function GetKontaKsiegowe() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CKonto
        Dim lCol As New Collection

        lStrSql.Command = "SELECT NrKontaValue"
        lStrSql.From = "FROM V_KONTA_ALL"
        lStrSql.OrderBy = "ORDER BY NrKontaValue"
        lStrSql.WhereItems.Add("IdPozycjiSlownika = " & Id)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CKonto("", CStr(lDr.Item("NrKontaValue")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' The join is on IdSlownika, so every settlement account of the whole dictionary is returned,
    ''' each paired with this entry's Id for the CKonto constructor. Order is by account number.
    ''' </summary>
    Friend Function GetKontaRozrachunkowe() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CKonto
        Dim lCol As New Collection

        lStrSql.Command = "SELECT tbKonta.Id AS IdKonta, tbPozycjeSlownikow.Id AS IdPozycjiSlownika"
        lStrSql.From = "FROM tbKonta INNER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika"
        lStrSql.OrderBy = "ORDER BY tbKonta.NrKontaValue"
        lStrSql.WhereItems.Add("tbPozycjeSlownikow.Id = " & Id)
        lStrSql.WhereItems.Add("tbKonta.Rozrachunkowe = " & CApp.YesNo.Yes)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CKonto(CInt(lDr.Item("IdKonta")), CInt(lDr.Item("IdPozycjiSlownika")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Collects the units where this entry is either the payer or the owner in V_PLATNICY_LOKALI.
    ''' With no DISTINCT, a unit appears once for each matching view row, and each CLokal is filled
    ''' by its own query.
    ''' </summary>
    Friend Function GetZasoby() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CLokal
        Dim lCol As New Collection

        lStrSql.Command = "SELECT IdLokalu"
        lStrSql.From = "FROM V_PLATNICY_LOKALI "
        lStrSql.OrderBy = "ORDER BY IdLokalu"
        lStrSql.WhereItems.Add("IdPlatnika = " & Id & " OR IdWlasciciela = " & Id)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CLokal(CInt(lDr.Item("IdLokalu")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Rent documents where this entry is payer or owner, ordered by DataDokumentu. One
    ''' CDokumentCzynszowy is loaded per row, so the cost grows with the number of documents.
    ''' </summary>
    Friend Function GetDokumentyCzynszowe() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CDokumentCzynszowy
        Dim lCol As New Collection

        lStrSql.Command = "SELECT Id"
        lStrSql.From = "FROM tbDokumentyCzynszowe "
        lStrSql.OrderBy = "ORDER BY DataDokumentu"
        lStrSql.WhereItems.Add("IdPlatnika = " & Id & " OR IdWlasciciela = " & Id)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CDokumentCzynszowy(CInt(lDr.Item("Id")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Settlement documents reached through tbPlatnicyLokali, kept when that payer-of-unit row
    ''' names this entry as payer or owner, ordered by document date.
    ''' </summary>
    Friend Function GetDokumentyRozliczen() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CDokumentRozliczenia
        Dim lCol As New Collection

        lStrSql.Command = "SELECT tbDokumentyRozliczen.Id AS Id"
        lStrSql.From = "FROM  tbDokumentyRozliczen INNER JOIN tbPlatnicyLokali ON tbDokumentyRozliczen.IdPlatnikaLokalu = tbPlatnicyLokali.Id"
        lStrSql.OrderBy = "ORDER BY DataDokumentu"
        lStrSql.WhereItems.Add("tbPlatnicyLokali.IdPlatnika = " & Id & " OR tbPlatnicyLokali.IdWlasciciela = " & Id)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CDokumentRozliczenia(CInt(lDr.Item("Id")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    Friend Function GetUsterki() As Collection
        Dim lStrSql As New CSqlCommand
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObj As CUsterka
        Dim lCol As New Collection

        lStrSql.Command = "SELECT tbUsterki.Id"
        ' Because the WHERE clause tests tbPlatnicyLokali columns, only defects whose unit has a
        ' matching payer row are returned, despite the outer join. Results are sorted by Status
        ' and then by report date.
        lStrSql.From = "FROM tbPlatnicyLokali INNER JOIN tbLokale ON tbPlatnicyLokali.IdLokalu = tbLokale.Id RIGHT OUTER JOIN tbUsterki ON tbLokale.Id = tbUsterki.IdLokalu"
        lStrSql.OrderBy = "ORDER BY tbUsterki.Status, tbUsterki.DataZgl"
        lStrSql.WhereItems.Add("tbPlatnicyLokali.IdPlatnika = " & Id & " OR tbPlatnicyLokali.IdWlasciciela = " & Id)

        lDt = Db.GetDataTable(lStrSql)
        For Each lDr In lDt.Rows
            lObj = Nothing
            lObj = New CUsterka(CInt(lDr.Item("Id")))
            lCol.Add(lObj)
        Next
        Return lCol
    End Function
    ''' <summary>
    ''' Builds the mailing list for charge notices. If EmailSendOplaty is not Yes or the main Email
    ''' is blank, the list is empty and the extra addresses are not consulted. Otherwise the main
    ''' address comes first, followed by every extra address marked Zgoda = Yes, each trimmed.
    ''' </summary>
    Public Function GetEmailRecipients() As Collection
        Dim lCol As New Collection
        Dim lObjEmailRecipient As CEmailRecipient
        Dim lAde As CAdresEmailPozycjiSlownika
        If EmailSendOplaty = CApp.YesNo.Yes And Trim(Email) <> "" Then
            lObjEmailRecipient = New CEmailRecipient
            lObjEmailRecipient.Nazwa = Nazwa
            lObjEmailRecipient.AdresEmail = Trim(Email)
            lCol.Add(lObjEmailRecipient)
            For Each lAde In AdresyEmail
                If lAde.Zgoda = CApp.YesNo.Yes Then
                    lObjEmailRecipient = New CEmailRecipient
                    lObjEmailRecipient.Nazwa = lAde.Nazwa
                    lObjEmailRecipient.AdresEmail = Trim(lAde.Email)
                    lCol.Add(lObjEmailRecipient)
                End If
            Next
        End If
        Return lCol

    End Function
    ''' <summary>
    ''' Same selection as the parameterless overload, but it appends to the caller's list, which
    ''' must already exist, and always returns a new CRet without signalling failure.
    ''' </summary>
    Public Function GetEmailRecipients(ByRef lEmailRecipients As List(Of CEmailRecipient)) As CRet
        Dim lObjEmailRecipient As CEmailRecipient
        Dim lAde As CAdresEmailPozycjiSlownika
        If EmailSendOplaty = CApp.YesNo.Yes And Trim(Email) <> "" Then
            lObjEmailRecipient = New CEmailRecipient
            lObjEmailRecipient.Nazwa = Nazwa
            lObjEmailRecipient.AdresEmail = Trim(Email)
            lEmailRecipients.Add(lObjEmailRecipient)
            For Each lAde In AdresyEmail
                If lAde.Zgoda = CApp.YesNo.Yes Then
                    lObjEmailRecipient = New CEmailRecipient
                    lObjEmailRecipient.Nazwa = lAde.Nazwa
                    lObjEmailRecipient.AdresEmail = Trim(lAde.Email)
                    lEmailRecipients.Add(lObjEmailRecipient)
                End If
            Next
        End If
        Return New CRet
    End Function
    Public Overrides ReadOnly Property UniObjectType() As eUniObjectType
        Get
            Return CBaseDbObject.eUniObjectType.PozycjaSlownika
        End Get
    End Property
    ''' <summary>
    ''' Street and post office joined by ", ", e.g. "Polna 3" and "00-950 Miasto" give "Polna 3,
    ''' 00-950 Miasto". Empty parts still leave the separator.
    ''' </summary>
    Friend ReadOnly Property Adres() As String
        Get
            Return Ulica & ", " & Poczta
        End Get
    End Property
    ''' <summary>
    ''' Returns Parent converted to CSlownik. Callers such as GenINetUserName and
    ''' PrzypiszRachunkiBankowe need Parent to be a loaded dictionary.
    ''' </summary>
    Friend ReadOnly Property Slownik() As CSlownik
        Get
            Return Parent
        End Get
    End Property
    Friend Property NrWSlowniku() As Integer
        Get
            Return mvarNrWSlowniku
        End Get
        Set(value As Integer)
            mvarNrWSlowniku = value
        End Set
    End Property
    ''' <summary>
    ''' Fills an empty value, or any value while Id = 0, from NrWSlowniku, and stores it in the
    ''' field. For example, NrWSlowniku 42 gives "-42". Before the first save, each read rebuilds
    ''' the text from the current NrWSlowniku.
    ''' </summary>
    Public ReadOnly Property NrKonta() As String
        Get
            If Trim(mvarNrKonta) = "" Or Id = 0 Then mvarNrKonta = "-" & Trim(mvarNrWSlowniku)
            Return mvarNrKonta
        End Get
    End Property
    Public ReadOnly Property NrKontaValue() As String
        Get
            ' Same rule with left zero padding to five digits, e.g. 42 gives "00042". Numbers
            ' longer than five digits are not truncated.
            If Trim(mvarNrKontaValue) = "" Or Id = 0 Then mvarNrKontaValue = CStr(mvarNrWSlowniku).PadLeft(5, "0"c)
            Return mvarNrKontaValue
        End Get
    End Property

    Public Property Kraj() As CKraj
        Get
            Return mvarKraj
        End Get
        Set(value As CKraj)
            mvarKraj = value
        End Set
    End Property
    Public Property Ulica() As String
        Get
            Return mvarUlica
        End Get
        Set(value As String)
            mvarUlica = value
        End Set
    End Property
    Public Property Miejscowosc() As String
        Get
            Return mvarMiejscowosc
        End Get
        Set(value As String)
            mvarMiejscowosc = value
        End Set
    End Property
    Public Property Poczta() As String
        Get
            Return mvarPoczta
        End Get
        Set(value As String)
            mvarPoczta = value
        End Set
    End Property
    Public Property Vat() As Boolean
        Get
            Return mvarVat
        End Get
        Set(value As Boolean)
            mvarVat = value
        End Set
    End Property
    Public Property NrKontaBankowego() As String
        Get
            Return mvarNrKontaBankowego
        End Get
        Set(value As String)
            mvarNrKontaBankowego = value
        End Set
    End Property


    Public Property NazwaBanku() As String
        Get
            Return mvarNazwaBanku
        End Get
        Set(value As String)
            mvarNazwaBanku = value
        End Set
    End Property
    ''' <summary>
    ''' An empty value is replaced by "BRAK" and written back into the field on read. Setting ""
    ''' therefore reads back, and saves, as "BRAK".
    ''' </summary>
    Public Property Nip() As String
        Get
            If mvarNip = "" Then mvarNip = "BRAK"
            Return mvarNip
        End Get
        Set(value As String)
            mvarNip = value
        End Set
    End Property
    ''' <summary>
    ''' Strips spaces and hyphens from the raw field, e.g. "123-456 78 90" gives "1234567890". It
    ''' reads mvarNip directly, so it does not apply the "BRAK" substitution of the Nip getter.
    ''' </summary>
    Public ReadOnly Property NipJpk As String
        Get
            Dim lStr As String = ""
            lStr = mvarNip.Replace(" ", "")
            lStr = lStr.Replace("-", "")
            Return lStr
        End Get
    End Property
    Public Property KodVatEu() As String
        Get
            Return mvarKodVatEu
        End Get
        Set(value As String)
            mvarKodVatEu = value
        End Set
    End Property
    Public Property Akt() As CApp.YesNo
        Get
            Return mvarAkt
        End Get
        Set(value As CApp.YesNo)
            mvarAkt = value
        End Set
    End Property
    Public Property RachunekBankowyZ() As CRachunekBankowy
        Get
            Return mvarRachunekBankowyZ
        End Get
        Set(value As CRachunekBankowy)
            mvarRachunekBankowyZ = value
        End Set
    End Property
    Friend Property Telefon() As String
        Get
            Return mvarTelefon
        End Get
        Set(value As String)
            mvarTelefon = value
        End Set
    End Property
    Friend Property Fax() As String
        Get
            Return mvarFax
        End Get
        Set(value As String)
            mvarFax = value
        End Set
    End Property
    Friend Property Email() As String
        Get
            Return mvarEmail
        End Get
        Set(value As String)
            mvarEmail = value
        End Set
    End Property
    Friend Property INet() As CApp.YesNo
        Get
            Return mvarINet
        End Get
        Set(value As CApp.YesNo)
            mvarINet = value
        End Set
    End Property
    Friend Property INetUserName() As String
        Get
            Return mvarINetUserName
        End Get
        Set(value As String)
            mvarINetUserName = value
        End Set
    End Property


    Friend Property INetPwd() As String
        Get
            Return mvarINetPwd
        End Get
        Set(value As String)
            mvarINetPwd = value
        End Set
    End Property
    Friend Property BankNazwa() As String
        Get
            Return mvarBankNazwa
        End Get
        Set(value As String)
            mvarBankNazwa = value
        End Set
    End Property
    Friend Property BankUlica() As String
        Get
            Return mvarBankUlica
        End Get
        Set(value As String)
            mvarBankUlica = value
        End Set
    End Property
    Friend Property BankPoczta() As String
        Get
            Return mvarBankPoczta
        End Get
        Set(value As String)
            mvarBankPoczta = value
        End Set
    End Property
    Friend Property BankSendInfo() As CApp.YesNo
        Get
            Return mvarBankSendInfo
        End Get
        Set(value As CApp.YesNo)
            mvarBankSendInfo = value
        End Set
    End Property

    Friend Property EmailSendOplaty() As CApp.YesNo
        Get
            Return mvarEmailSendOplaty
        End Get
        Set(value As CApp.YesNo)
            mvarEmailSendOplaty = value
        End Set
    End Property
    Friend Property TelefonKomorkowySms() As String
        Get
            Return mvarTelefonKomorkowySms
        End Get
        Set(value As String)
            mvarTelefonKomorkowySms = value
        End Set
    End Property
    ''' <summary>
    ''' Concatenates the dictionary Id, NrWSlowniku, the PVInicjaly result for Nazwa and the last
    ''' character of Ulica. Then every "I" becomes "i" and every "l" becomes "L", so those two
    ''' letters cannot be confused. For example, dictionary 3 and number 42 start the name "342". An
    ''' empty Ulica adds nothing.
    ''' </summary>
    Friend Function GenINetUserName() As String
        Dim lStr As String = ""
        lStr = Trim(Slownik.Id) & Trim(NrWSlowniku) & PVInicjaly(Nazwa) & Right(Ulica, 1)
        lStr = Replace(lStr, "I", "i")
        lStr = Replace(lStr, "l", "L")
        Return lStr
    End Function
    ''' <summary>
    ''' Builds a base string from lStrBaseString or, when that is empty, from the initials of Nazwa
    ''' and the first characters of Ulica, Poczta and NrWSlowniku. A random number is appended and
    ''' another is prefixed. The result goes through lSx.EncryptString, has the same I/l
    ''' replacements as GenINetUserName, and is cut to at most eight characters.
    ''' </summary>
    Friend Function GenPwd(Optional lStrBaseString As String = "") As String
        Dim lStr As String = ""
        Dim lSx As New CSimpleCr
        Dim lStrBs As String = ""
        Dim lLng As Integer
        Dim lRng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim lBytes(3) As Byte
        lRng.GetBytes(lBytes)
        ' Four random bytes read as an unsigned integer give a value from 1 to 1000: for example,
        ' 123456 Mod 1000 is 456, plus 1 gives 457.
        lLng = CInt(BitConverter.ToUInt32(lBytes, 0) Mod 1000UI) + 1
        If lStrBaseString <> "" Then
            lStrBs = lStrBaseString
        Else
            lStrBs = PVInicjaly(Nazwa) & Left(Ulica, 1) & Left(Poczta, 1) & Left(NrWSlowniku, 1)
        End If
        lStrBs = lStrBs & lLng
        lRng.GetBytes(lBytes)
        lLng = CInt(BitConverter.ToUInt32(lBytes, 0) Mod 1000UI) + 1
        lStrBs = lLng & lStrBs
        lStr = lSx.EncryptString(lStrBs)
        lStr = Replace(lStr, "I", "i")
        lStr = Replace(lStr, "l", "L")
        Return Left(lStr, 8)
    End Function
    ''' <summary>
    ''' The first read fills the collection from the database when it is not yet Filled. The setter
    ''' re-parents any assigned collection to this entry so that later saves attach its items here.
    ''' </summary>
    Friend Property RachunkiBankowe() As CRachunkiBankowePozycjiSlownika
        Get
            If Not mvarRachunkiBankowe.Filled Then mvarRachunkiBankowe.FillCollection(False)
            Return mvarRachunkiBankowe
        End Get
        Set(value As CRachunkiBankowePozycjiSlownika)
            mvarRachunkiBankowe = value
            mvarRachunkiBankowe.Parent = Me
        End Set
    End Property
    ''' <summary>
    ''' Same lazy fill and re-parenting rule as RachunkiBankowe, applied to the extra email
    ''' addresses used by GetEmailRecipients.
    ''' </summary>
    Friend Property AdresyEmail() As CAdresyEmailPozycjiSlownika
        Get
            If Not mvarAdresyEmail.Filled Then mvarAdresyEmail.FillCollection(False)
            Return mvarAdresyEmail
        End Get
        Set(value As CAdresyEmailPozycjiSlownika)
            mvarAdresyEmail = value
            mvarAdresyEmail.Parent = Me
        End Set
    End Property
    Friend Property RodzajCzlonka() As CRodzajCzlonka
        Get
            Return mvarRodzajCzlonka
        End Get
        Set(value As CRodzajCzlonka)
            mvarRodzajCzlonka = value
        End Set
    End Property
    Friend Property Pesel() As String
        Get
            Return mvarPesel
        End Get
        Set(value As String)
            mvarPesel = value
        End Set
    End Property
    Friend Property Czlonek() As CApp.YesNo
        Get
            Return mvarCzlonek
        End Get
        Set(value As CApp.YesNo)
            mvarCzlonek = value
        End Set
    End Property
    Friend Property CzlSkreslony() As CApp.YesNo
        Get
            Return mvarCzlSkreslony
        End Get
        Set(value As CApp.YesNo)
            mvarCzlSkreslony = value
        End Set
    End Property
    Friend Property CzlNumer() As String
        Get
            Return mvarCzlNumer
        End Get
        Set(value As String)
            mvarCzlNumer = value
        End Set
    End Property
    ''' <summary>
    ''' The setter drops the time of day, so only the calendar date is kept and saved.
    ''' CzlDataSkreslenia below follows the same rule.
    ''' </summary>
    Friend Property CzlDataPrzyjecia() As Date
        Get
            Return mvarCzlDataPrzyjecia
        End Get
        Set(value As Date)
            mvarCzlDataPrzyjecia = value.Date
        End Set
    End Property
    Friend Property CzlPodstawaPrzyjecia() As String
        Get
            Return mvarCzlPodstawaPrzyjecia
        End Get
        Set(value As String)
            mvarCzlPodstawaPrzyjecia = value
        End Set
    End Property
    Friend Property CzlDataSkreslenia() As Date
        Get
            Return mvarCzlDataSkreslenia
        End Get
        Set(value As Date)
            mvarCzlDataSkreslenia = value.Date
        End Set
    End Property
    Friend Property CzlPodstawaSkreslenia() As String
        Get
            Return mvarCzlPodstawaSkreslenia
        End Get
        Set(value As String)
            mvarCzlPodstawaSkreslenia = value
        End Set
    End Property
    Friend Property CzlInfDod() As String
        Get
            Return mvarCzlInfDod
        End Get
        Set(value As String)
            mvarCzlInfDod = value
        End Set
    End Property


    Public Enum ETyp
        Brak = 0
        Krajowy = 1 'PL
        Ue = 2 'wszystkie kraje za wyjatkiem wymienionych jako Inne (warunek z podatku przychodowego)
        Inny = 3 'Brytania, Norwegia i Islandia ktore nie naleza do Unii, ale traktowane jako Unia (stawki vat) 
    End Enum

#Region " BANKI "
    ''' <summary>
    ''' Plain holder for a bank's name, street and post office, with an empty constructor and one
    ''' that sets all three.
    ''' </summary>
    Public Class CBankKontrahenta
        Friend BankNazwa As String = ""
        Friend BankUlica As String = ""
        Friend BankPoczta As String = ""
        Public Sub New()

        End Sub
        Public Sub New(lStrNazwa As String, lStrUlica As String, lStrPoczta As String)
            BankNazwa = lStrNazwa
            BankUlica = lStrUlica
            BankPoczta = lStrPoczta
        End Sub
    End Class
#End Region
#Region " SHARED METHODS "
    ''' <summary>
    ''' Looks an entry up by its Nip column through FillByField. It returns Nothing when the fill
    ''' fails or finds no row with a positive Id, so callers must check for Nothing before use.
    ''' </summary>
    Public Shared Function GetPozycjaSlownikaByNip(lDb As CDb, lNip As String) As CPozycjaSlownika
        Dim lObj As New CPozycjaSlownika(lDb)
        Dim lRet As CRet = lObj.FillByField("Nip", lNip)
        If lRet.BResult AndAlso lObj.Id > 0 Then
            Return lObj
        Else
            Return Nothing
        End If
    End Function
#End Region

End Class
