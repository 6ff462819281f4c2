''' <summary>
''' Represents one row of tbSkladnikiRozliczen as a CBaseDbObject whose parent is a CRozliczenie.
''' SetSqlFields names the columns, SetSqlParams binds the matching @ parameters on insert and
''' update, and FillObjectFromDb reads a row back. When reading, it loads the linked CSkladnik,
''' CStawkaVat and CJm objects, and the parent if none is set, through their own Fill calls on the
''' same Db. The parent must be set before saving, because its Id becomes IdRozliczenia and, unless
''' InnaDataOdDo is Yes, its DataOd and DataDo are written in place of this object's own dates.
''' Helper members turn EKluczRoznic and EKluczKosztow into combo-box items and labels, and
''' read-only properties derive cost, per-area and per-unit figures from the ObInfEnCieplna input
''' fields.
''' </summary>
Public Class CSkladnikRozliczenia
    Inherits CBaseDbObject

    ''' <summary>
    ''' Saved as an integer in the Typ column, so the numeric values must stay fixed for existing
    ''' rows to keep their meaning; new objects start as Brak.
    ''' </summary>
    Enum ETyp
        Brak = 0
        ZMiernika = 1
        Skladnik = 2
        ZPodzielnika = 3
        DodPoz = 4
    End Enum
    ''' <summary>
    ''' Values 0 to 10 equal both the CListItem values and the SelectedIndex used in
    ''' FillCboKluczRoznic, and they are stored as integers in KluczRoznic. Inserting or renumbering
    ''' a member would shift the combo box and change the meaning of saved rows.
    ''' </summary>
    Enum EKluczRoznic
        Powierzchnia = 0
        Udzial = 1
        Osoba = 2
        Lokal = 3
        WielkoscZuzycia = 4
        PowierzchniaDodatkowa = 5
        PowierzchniaDod2 = 6
        Pow_PowDod = 7
        Pow_PowDod2 = 8
        Pow_PowDod_PowDod2 = 9
        PowDod_PowDod2 = 10
    End Enum
    ''' <summary>
    ''' Stored as an integer in the OkresZaliczki column; new objects start at OkresRozliczenia (0).
    ''' </summary>
    Enum EOkresZaliczki
        OkresRozliczenia = 0
        OkresLokalu = 1
    End Enum
    ''' <summary>
    ''' Values 0 to 15 line up with the list positions in FillCboKluczKosztow. The numbering differs
    ''' from EKluczRoznic (PowierzchniaDodatkowa is 4 here but 5 there), so a value of one enum
    ''' cannot be cast to the other.
    ''' </summary>
    Enum EKluczKosztow
        Powierzchnia = 0
        Udzial = 1
        Osoba = 2
        Lokal = 3
        PowierzchniaDodatkowa = 4
        OsobaSrednia = 5
        WielkoscZuzycia = 6
        IloscNaliczeniaSkladnika = 7
        WartoscNaliczeniaSkladnika = 8
        PowierzchniaDod2 = 9
        Pow_PowDod = 10
        Pow_PowDod2 = 11
        Pow_PowDod_PowDod2 = 12
        PowDod_PowDod2 = 13
        IloscMiernikowWLokalu = 14
        IloscZuzyciaWRozliczeniu = 15
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, and the DodPozTypCena field defaults to 1 (Wskazana); the value is
    ''' saved in the DodPozTypCena column.
    ''' </summary>
    Public Enum EDodPozTypCena
        Wskazana = 1
        TypMiernika = 2
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, and the DodPozTypIlosc field defaults to 1 (Wskazana); the value is
    ''' saved in the DodPozTypIlosc column.
    ''' </summary>
    Public Enum EDodPozTypIlosc
        Wskazana = 1
        WyliczZJm = 2
    End Enum

    ''' <summary>
    ''' When this is Yes, the object's own DataOd and DataDo are saved and loaded. Any other value
    ''' makes SetSqlParams and FillObjectFromDb use the parent's dates instead.
    ''' </summary>
    Public InnaDataOdDo As CApp.YesNo = 0
    ''' <summary>
    ''' Today's date is only a starting value. FillObjectFromDb overwrites both dates, taking them
    ''' either from the row or from the parent.
    ''' </summary>
    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date
    ''' <summary>
    ''' These three start as empty instances so that SetSqlParams can read .Id on a new object
    ''' without a null check. FillObjectFromDb replaces them with freshly filled instances.
    ''' </summary>
    Private mvarSkladnik As CSkladnik = New CSkladnik
    Private mvarStawkaVat As CStawkaVat = New CStawkaVat
    Private mvarJm As CJm = New CJm
    Private mvarCenaNetto As Decimal = 0.0
    Private mvarIloscBezMiernikow As Decimal = 0.0
    ''' <summary>
    ''' Starts as Nothing. SetSqlParams writes DBNull for Nothing, and FillObjectFromDb sets it back
    ''' to Nothing when the column is null.
    ''' </summary>
    Private mvarJmBezMiernikow As CJm
    Private mvarSrednieBezMiernikow As CApp.YesNo = 0
    Private mvarRozliczRoznice As CApp.YesNo = 0
    Private mvarWrNettoKosztow As Decimal = 0.0
    Private mvarKluczRoznic As EKluczRoznic = 0
    Private mvarRozliczBezMiernikow As CApp.YesNo = 0
    ''' <summary>
    ''' Persisted in the NiedoboryBezMiernikow column through SetSqlParams and FillObjectFromDb,
    ''' like the private flags above.
    ''' </summary>
    Public NiedoboryBezMiernikow As CApp.YesNo = 0

    Private mvarZaliczki As CApp.YesNo = 1 '0 Nie, 1 tak
    Private mvarOkresZaliczki As EOkresZaliczki = 0
    ''' <summary>
    ''' Defaults to 1, which is EKluczKosztow.Udzial.
    ''' </summary>
    Private mvarKluczKosztow As EKluczKosztow = 1

    'dla skladnikow rozliczanych bez miernikow
    Private mvarNazwaRoznicUjemnych As String = "Nadwyżki"
    ''' <summary>
    ''' These default texts apply only to new objects; FillObjectFromDb replaces them with the
    ''' stored strings.
    ''' </summary>
    Private mvarNazwaRoznicDodatnich As String = "Niedobory"
    Private mvarLiczCene As CApp.YesNo = 1 '0 Nie, 1 tak
    Private mvarNazwaPozycji As String = "Koszt / zużycie"

    ' używane dla typu składnika (Typ = Miernik) oraz (Typ = Podzielnik),
    'jesli jest ustawiona, to w jest to cena na której naliczane są koszty
    'jesli nie ustawiona, to cena obliczana na bieżaco
    Private mvarStalaCena As CApp.YesNo = 0
    ''' <summary>
    ''' Public field, saved to and loaded from the Typ column.
    ''' </summary>
    Public Typ As ETyp = ETyp.Brak

    ''' <summary>
    ''' IloscPozDod, DodPozTypCena and DodPozTypIlosc are persisted directly as columns of the same
    ''' names.
    ''' </summary>
    Public IloscPozDod As Decimal = 0.0
    Public DodPozTypCena As EDodPozTypCena = 1
    Public DodPozTypIlosc As EDodPozTypIlosc = 1

    'pola dot. obliczen informacji o kosztach energii cieplnej
    Public ObInfEnCieplna As CApp.YesNo = 0
    Public ObInfEnCieplnaIloscDost As Decimal = 0.0
    ''' <summary>
    ''' May be Nothing; it is then saved as DBNull in ObInfEnCieplnaIloscDostIdJm and restored as
    ''' Nothing on load.
    ''' </summary>
    Public ObInfEnCieplnaIloscDostJm As CJm
    Public ObInfEnCieplnaIloscOdczyt As Decimal = 0.0
    Public ObInfEnCieplnaPowierzchnia As Decimal = 0.0
    ''' <summary>
    ''' These two amounts are summed by ObInfEnCieplnaWrKoszt, which then feeds the per-m2 and
    ''' per-unit properties.
    ''' </summary>
    Public ObInfEnCieplnaWrZakupSt As Decimal = 0.0
    Public ObInfEnCieplnaWrZakupZm As Decimal = 0.0
    ''' <summary>
    ''' Saved and loaded as an unparsed string; nothing in this class interprets it.
    ''' </summary>
    Public ObInfEnCieplnaWspolczynniki As String = ""
    Public ObInfEnCieplnaIloscObliczeniowa As Decimal = 0.0


#Region " Constructors / Destructors "
    ''' <summary>
    ''' Runs only the field initializers; Db and Parent stay unset until another constructor or the
    ''' caller assigns them.
    ''' </summary>
    Friend Sub New()
        'empty
    End Sub

    ''' <summary>
    ''' Setting Db is what lets FillObjectFromDb create child CSkladnik, CStawkaVat, CJm and
    ''' CRozliczenie objects against the same connection object.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Fill is called only for a positive id; zero or a negative id leaves an unsaved object with
    ''' default field values.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' The parent given here supplies IdRozliczenia and, when InnaDataOdDo is not Yes, the dates
    ''' written by SetSqlParams.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill, so FillObjectFromDb finds a non-null Parent and does not
    ''' build a new CRozliczenie from IdRozliczenia.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
#End Region


    ''' <summary>
    ''' Table used by the base class for the columns and parameters declared below.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        Return "Składnik rozliczenia"
    End Function

    ''' <summary>
    ''' Every column named here must have a matching @ parameter in SetSqlParams. Base-class columns
    ''' come first because MyBase.SetSqlFields runs before these additions.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdRozliczenia")
        lTbFields.Add("IdSkladnika")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("SrednieBezMiernikow")
        lTbFields.Add("IloscBezMiernikow")
        lTbFields.Add("IdJmBezMiernikow")
        lTbFields.Add("RozliczRoznice")
        lTbFields.Add("KluczRoznic")
        lTbFields.Add("RozliczBezMiernikow")
        lTbFields.Add("WrNettoKosztow")
        lTbFields.Add("KluczKosztow")
        lTbFields.Add("Zaliczki")
        lTbFields.Add("NazwaRoznicUjemnych")
        lTbFields.Add("NazwaRoznicDodatnich")
        lTbFields.Add("LiczCene")
        lTbFields.Add("NazwaPozycji")
        lTbFields.Add("OkresZaliczki")
        lTbFields.Add("StalaCena")
        lTbFields.Add("Typ")
        lTbFields.Add("IloscPozDod")
        lTbFields.Add("DodPozTypCena")
        lTbFields.Add("DodPozTypIlosc")
        lTbFields.Add("NiedoboryBezMiernikow")

        ' Both dates are always written. SetSqlParams chooses between this object's dates and the
        ' parent's according to InnaDataOdDo.
        lTbFields.Add("InnaDataOdDo")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")

        lTbFields.Add("ObInfEnCieplna")
        lTbFields.Add("ObInfEnCieplnaIloscDost")
        lTbFields.Add("ObInfEnCieplnaIloscDostIdJm")
        lTbFields.Add("ObInfEnCieplnaIloscOdczyt")
        lTbFields.Add("ObInfEnCieplnaPowierzchnia")
        ' ObInfEnCieplnaIloscNaM2, ObInfEnCieplnaWrKoszt and ObInfEnCieplnaWrKosztM2 are saved
        ' from read-only derived properties. FillObjectFromDb does not read them back; they are
        ' recomputed from the stored inputs.
        lTbFields.Add("ObInfEnCieplnaIloscNaM2")
        lTbFields.Add("ObInfEnCieplnaWrKoszt")
        lTbFields.Add("ObInfEnCieplnaWrKosztM2")
        lTbFields.Add("ObInfEnCieplnaWrZakupSt")
        lTbFields.Add("ObInfEnCieplnaWrZakupZm")
        lTbFields.Add("ObInfEnCieplnaWspolczynniki")
        lTbFields.Add("ObInfEnCieplnaIloscObliczeniowa")
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update commands; every other command type receives
    ''' only what MyBase.SetSqlParams adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' Parent must be set at this point, since its Id is read without a null check.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRozliczenia", Parent.Id))
                ' Skladnik, StawkaVat and Jm must not be Nothing when saving, because their Id is
                ' read directly. Only the two optional units below are checked.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaNetto", mvarCenaNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SrednieBezMiernikow", mvarSrednieBezMiernikow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscBezMiernikow", mvarIloscBezMiernikow))
                If Not IsNothing(mvarJmBezMiernikow) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJmBezMiernikow", mvarJmBezMiernikow.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJmBezMiernikow", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RozliczRoznice", mvarRozliczRoznice))
                ' Enum and YesNo values are passed as the parameter value and stored as their
                ' integer values.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KluczRoznic", mvarKluczRoznic))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RozliczBezMiernikow", mvarRozliczBezMiernikow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNettoKosztow", mvarWrNettoKosztow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KluczKosztow", mvarKluczKosztow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zaliczki", mvarZaliczki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaRoznicUjemnych", mvarNazwaRoznicUjemnych))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaRoznicDodatnich", mvarNazwaRoznicDodatnich))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@LiczCene", mvarLiczCene))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaPozycji", mvarNazwaPozycji))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OkresZaliczki", mvarOkresZaliczki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StalaCena", mvarStalaCena))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Me.Typ))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscPozDod", Me.IloscPozDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DodPozTypCena", Me.DodPozTypCena))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DodPozTypIlosc", Me.DodPozTypIlosc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NiedoboryBezMiernikow", Me.NiedoboryBezMiernikow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InnaDataOdDo", Me.InnaDataOdDo))
                ' Saving stores the effective period. With InnaDataOdDo not Yes, the parent's
                ' dates are written even if DataOd and DataDo were set on this object, so such
                ' settings are lost on save.
                If Me.InnaDataOdDo = CApp.YesNo.Yes Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.DataDo))
                Else
                    ' Rozliczenie is the Parent, so this branch also needs a parent to be present.
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.Rozliczenie.DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.Rozliczenie.DataDo))
                End If

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplna", Me.ObInfEnCieplna))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscDost", Me.ObInfEnCieplnaIloscDost))
                If Not IsNothing(Me.ObInfEnCieplnaIloscDostJm) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscDostIdJm", Me.ObInfEnCieplnaIloscDostJm.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscDostIdJm", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscOdczyt", Me.ObInfEnCieplnaIloscOdczyt))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaPowierzchnia", Me.ObInfEnCieplnaPowierzchnia))
                ' Computed at save time from ObInfEnCieplnaIloscDost, ObInfEnCieplnaPowierzchnia
                ' and the two purchase amounts.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscNaM2", Me.ObInfEnCieplnaIloscNaM2))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWrKoszt", Me.ObInfEnCieplnaWrKoszt))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWrKosztM2", Me.ObInfEnCieplnaWrKosztM2))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWrZakupSt", Me.ObInfEnCieplnaWrZakupSt))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWrZakupZm", Me.ObInfEnCieplnaWrZakupZm))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaWspolczynniki", Me.ObInfEnCieplnaWspolczynniki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ObInfEnCieplnaIloscObliczeniowa", Me.ObInfEnCieplnaIloscObliczeniowa))
        End Select
    End Sub

    ''' <summary>
    ''' The parent is resolved first because the date branch further down reads Rozliczenie.DataOd
    ''' and Rozliczenie.DataDo.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' When Parent is already set, it is kept and IdRozliczenia from the row is not used.
        If IsNothing(Parent) Then
            Parent = New CRozliczenie(Db)
            Parent.Fill(lObjRow("IdRozliczenia"))
        End If

        ' Each linked object is a new instance filled by its stored id, which replaces the empty
        ' defaults or any instance held before.
        mvarSkladnik = New CSkladnik(Db)
        mvarSkladnik.Fill(lObjRow("IdSkladnika"))

        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(lObjRow("IdStawkiVat"))

        mvarJm = New CJm(Db)
        mvarJm.Fill(lObjRow("IdJm"))

        ' These columns are assigned through implicit conversion from Object. Only
        ' IdJmBezMiernikow and ObInfEnCieplnaIloscDostIdJm are tested for DBNull, so the other
        ' columns are expected to hold values.
        mvarCenaNetto = lObjRow("CenaNetto")
        mvarSrednieBezMiernikow = lObjRow("SrednieBezMiernikow")
        mvarIloscBezMiernikow = lObjRow("IloscBezMiernikow")
        ' The explicit Nothing in the Else branch ensures that a refill from a row with a null
        ' unit clears any unit kept from earlier.
        If Not IsDBNull(lObjRow("IdJmBezMiernikow")) Then
            mvarJmBezMiernikow = New CJm(Db)
            mvarJmBezMiernikow.Fill(lObjRow("IdJmBezMiernikow"))
        Else
            mvarJmBezMiernikow = Nothing
        End If
        mvarRozliczRoznice = lObjRow("RozliczRoznice")
        mvarKluczRoznic = lObjRow("KluczRoznic")
        mvarRozliczBezMiernikow = lObjRow("RozliczBezMiernikow")
        mvarWrNettoKosztow = lObjRow("WrNettoKosztow")
        mvarKluczKosztow = lObjRow("KluczKosztow")
        mvarZaliczki = lObjRow("Zaliczki")
        mvarNazwaRoznicUjemnych = lObjRow("NazwaRoznicUjemnych")
        mvarNazwaRoznicDodatnich = lObjRow("NazwaRoznicDodatnich")
        mvarLiczCene = lObjRow("LiczCene")
        mvarNazwaPozycji = lObjRow("NazwaPozycji")
        mvarOkresZaliczki = lObjRow("OkresZaliczki")
        mvarStalaCena = lObjRow("StalaCena")
        Me.Typ = lObjRow("Typ")
        Me.IloscPozDod = lObjRow("IloscPozDod")
        Me.DodPozTypCena = lObjRow("DodPozTypCena")
        Me.DodPozTypIlosc = lObjRow("DodPozTypIlosc")
        Me.NiedoboryBezMiernikow = lObjRow("NiedoboryBezMiernikow")
        Me.InnaDataODDo = lObjRow("InnaDataOdDo")
        ' VB names are case-insensitive, so InnaDataODDo here is the InnaDataOdDo field. When it
        ' is not Yes, the stored DataOd and DataDo columns are ignored and the parent's current
        ' dates are used.
        If Me.InnaDataODDo = CApp.YesNo.Yes Then
            mvarDataOd = CDate(lObjRow("DataOd"))
            mvarDataDo = CDate(lObjRow("DataDo"))
        Else
            mvarDataOd = Me.Rozliczenie.DataOd
            mvarDataDo = Me.Rozliczenie.DataDo
        End If

        ' Only the input fields are loaded here; the derived columns written by SetSqlParams are
        ' left unread.
        Me.ObInfEnCieplna = lObjRow("ObInfEnCieplna")
        Me.ObInfEnCieplnaIloscDost = lObjRow("ObInfEnCieplnaIloscDost")
        If Not IsDBNull(lObjRow("ObInfEnCieplnaIloscDostIdJm")) Then
            Me.ObInfEnCieplnaIloscDostJm = New CJm(Db)
            Me.ObInfEnCieplnaIloscDostJm.Fill(lObjRow("ObInfEnCieplnaIloscDostIdJm"))
        Else
            Me.ObInfEnCieplnaIloscDostJm = Nothing
        End If
        Me.ObInfEnCieplnaIloscOdczyt = lObjRow("ObInfEnCieplnaIloscOdczyt")
        Me.ObInfEnCieplnaPowierzchnia = lObjRow("ObInfEnCieplnaPowierzchnia")
        Me.ObInfEnCieplnaWrZakupSt = lObjRow("ObInfEnCieplnaWrZakupSt")
        Me.ObInfEnCieplnaWrZakupZm = lObjRow("ObInfEnCieplnaWrZakupZm")
        Me.ObInfEnCieplnaWspolczynniki = lObjRow("ObInfEnCieplnaWspolczynniki")
        Me.ObInfEnCieplnaIloscObliczeniowa = lObjRow("ObInfEnCieplnaIloscObliczeniowa")
    End Sub

    ''' <summary>
    ''' Clears the combo box and adds 11 items whose values and positions both run from 0 to 10,
    ''' with area labels taken from ObjApp.Config. The Select then sets the position equal to the
    ''' enum value. A value outside 0 to 10 matches no Case, and no index is set.
    ''' </summary>
    Friend Sub FillCboKluczRoznic(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As EKluczRoznic)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Proporcjonalnie do: " & ObjApp.Config.NazwaPowierzchni))
        lObjCbo.Items.Add(New CListItem(1, "Proporcjonalnie do udziału w nieruchomości"))
        lObjCbo.Items.Add(New CListItem(2, "Proporcjonalnie do ilości osób"))
        lObjCbo.Items.Add(New CListItem(3, "Proporcjonalnie na lokal"))
        lObjCbo.Items.Add(New CListItem(4, "Proporcjonalnie do wielkości zużycia"))
        lObjCbo.Items.Add(New CListItem(5, "Proporcjonalnie do: " & ObjApp.Config.NazwaPowierzchniDod))
        lObjCbo.Items.Add(New CListItem(6, "Proporcjonalnie do: " & ObjApp.Config.NazwaPowierzchniDod2))
        lObjCbo.Items.Add(New CListItem(7, "Proporcjonalnie do sumy (" & ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod & ")"))
        lObjCbo.Items.Add(New CListItem(8, "Proporcjonalnie do sumy (" & ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod2 & ")"))
        lObjCbo.Items.Add(New CListItem(9, "Proporcjonalnie do sumy (" & ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2 & ")"))
        lObjCbo.Items.Add(New CListItem(10, "Proporcjonalnie do sumy (" & ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2 & ")"))
        Select Case lSelectedItem
            Case EKluczRoznic.Powierzchnia
                lObjCbo.SelectedIndex = 0
            Case EKluczRoznic.Udzial
                lObjCbo.SelectedIndex = 1
            Case EKluczRoznic.Osoba
                lObjCbo.SelectedIndex = 2
            Case EKluczRoznic.Lokal
                lObjCbo.SelectedIndex = 3
            Case EKluczRoznic.WielkoscZuzycia
                lObjCbo.SelectedIndex = 4
            Case EKluczRoznic.PowierzchniaDodatkowa
                lObjCbo.SelectedIndex = 5
            Case EKluczRoznic.PowierzchniaDod2
                lObjCbo.SelectedIndex = 6
            Case EKluczRoznic.Pow_PowDod
                lObjCbo.SelectedIndex = 7
            Case EKluczRoznic.Pow_PowDod2
                lObjCbo.SelectedIndex = 8
            Case EKluczRoznic.Pow_PowDod_PowDod2
                lObjCbo.SelectedIndex = 9
            Case EKluczRoznic.PowDod_PowDod2
                lObjCbo.SelectedIndex = 10
        End Select
    End Sub
    ''' <summary>
    ''' Gives the same names as the combo-box texts but without the "Proporcjonalnie" wording. Any
    ''' value not listed falls through to an empty string.
    ''' </summary>
    Friend Function GetNazwaKluczRoznic(ByVal lItem As EKluczRoznic) As String
        Select Case lItem
            Case EKluczRoznic.Powierzchnia
                Return ObjApp.Config.NazwaPowierzchni
            Case EKluczRoznic.Udzial
                Return "Udział w nieruchomości"
            Case EKluczRoznic.Osoba
                Return "Ilość osób"
            Case EKluczRoznic.Lokal
                Return "Lokal"
            Case EKluczRoznic.WielkoscZuzycia
                Return "Wielkość zużycia"
            Case EKluczRoznic.PowierzchniaDodatkowa
                Return ObjApp.Config.NazwaPowierzchniDod
            Case EKluczRoznic.PowierzchniaDod2
                Return ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczRoznic.Pow_PowDod
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod
            Case EKluczRoznic.Pow_PowDod2
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczRoznic.Pow_PowDod_PowDod2
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczRoznic.PowDod_PowDod2
                Return ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Adds 16 items with values and positions 0 to 15 in EKluczKosztow order. The texts are
    ''' literals separate from those in GetNazwaKluczKosztow, so changing one does not change the
    ''' other.
    ''' </summary>
    Friend Sub FillCboKluczKosztow(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As EKluczKosztow)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, ObjApp.Config.NazwaPowierzchni))
        lObjCbo.Items.Add(New CListItem(1, "Udział w nieruchomości"))
        lObjCbo.Items.Add(New CListItem(2, "Ilość osób"))
        lObjCbo.Items.Add(New CListItem(3, "Lokal"))
        lObjCbo.Items.Add(New CListItem(4, ObjApp.Config.NazwaPowierzchniDod))
        lObjCbo.Items.Add(New CListItem(5, "Średnia ilość osób / miesiąc"))
        lObjCbo.Items.Add(New CListItem(6, "Wielkość zużycia składnika wg mierników"))
        lObjCbo.Items.Add(New CListItem(7, "Ilość naliczonego składnika"))
        lObjCbo.Items.Add(New CListItem(8, "Wartość naliczonego składnika "))
        lObjCbo.Items.Add(New CListItem(9, ObjApp.Config.NazwaPowierzchniDod2))
        lObjCbo.Items.Add(New CListItem(10, ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod))
        lObjCbo.Items.Add(New CListItem(11, ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod2))
        lObjCbo.Items.Add(New CListItem(12, ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2))
        lObjCbo.Items.Add(New CListItem(13, ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2))
        lObjCbo.Items.Add(New CListItem(14, "Ilość mierników w lokalu"))
        lObjCbo.Items.Add(New CListItem(15, "Ilość zużyta wg mierników w tym rozliczeniu"))
        Select Case lSelectedItem
            Case EKluczKosztow.Powierzchnia
                lObjCbo.SelectedIndex = 0
            Case EKluczKosztow.Udzial
                lObjCbo.SelectedIndex = 1
            Case EKluczKosztow.Osoba
                lObjCbo.SelectedIndex = 2
            Case EKluczKosztow.Lokal
                lObjCbo.SelectedIndex = 3
            Case EKluczKosztow.PowierzchniaDodatkowa
                lObjCbo.SelectedIndex = 4
            Case EKluczKosztow.OsobaSrednia
                lObjCbo.SelectedIndex = 5
            Case EKluczKosztow.WielkoscZuzycia
                lObjCbo.SelectedIndex = 6
            Case EKluczKosztow.IloscNaliczeniaSkladnika
                lObjCbo.SelectedIndex = 7
            Case EKluczKosztow.WartoscNaliczeniaSkladnika
                lObjCbo.SelectedIndex = 8
            Case EKluczKosztow.PowierzchniaDod2
                lObjCbo.SelectedIndex = 9
            Case EKluczKosztow.Pow_PowDod
                lObjCbo.SelectedIndex = 10
            Case EKluczKosztow.Pow_PowDod2
                lObjCbo.SelectedIndex = 11
            Case EKluczKosztow.Pow_PowDod_PowDod2
                lObjCbo.SelectedIndex = 12
            Case EKluczKosztow.PowDod_PowDod2
                lObjCbo.SelectedIndex = 13
            Case EKluczKosztow.IloscMiernikowWLokalu
                lObjCbo.SelectedIndex = 14
            Case EKluczKosztow.IloscZuzyciaWRozliczeniu
                lObjCbo.SelectedIndex = 15
        End Select
    End Sub
    ''' <summary>
    ''' Returns the label for the given cost key, with area names read from ObjApp.Config at call
    ''' time. A value outside 0 to 15 returns an empty string.
    ''' </summary>
    Friend Function GetNazwaKluczKosztow(ByVal lItem As EKluczKosztow) As String
        Select Case lItem
            Case EKluczKosztow.Powierzchnia
                Return ObjApp.Config.NazwaPowierzchni
            Case EKluczKosztow.Udzial
                Return "Udział w nieruchomości"
            Case EKluczKosztow.Osoba
                Return "Ilość osób"
            Case EKluczKosztow.Lokal
                Return "Lokal"
            Case EKluczKosztow.PowierzchniaDodatkowa
                Return ObjApp.Config.NazwaPowierzchniDod
            Case EKluczKosztow.OsobaSrednia
                Return "Średnia ilość osób / miesiąc"
            Case EKluczKosztow.WielkoscZuzycia
                Return "Wielkosc zużycia wg mierników"
            Case EKluczKosztow.IloscNaliczeniaSkladnika
                Return "Ilość naliczonego składnika"
            Case EKluczKosztow.WartoscNaliczeniaSkladnika
                Return "Wartość naliczonego składnika"
            Case EKluczKosztow.PowierzchniaDod2
                Return ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczKosztow.Pow_PowDod
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod
            Case EKluczKosztow.Pow_PowDod2
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczKosztow.Pow_PowDod_PowDod2
                Return ObjApp.Config.NazwaPowierzchni & " + " & ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczKosztow.PowDod_PowDod2
                Return ObjApp.Config.NazwaPowierzchniDod & " + " & ObjApp.Config.NazwaPowierzchniDod2
            Case EKluczKosztow.IloscMiernikowWLokalu
                Return "Ilość mierników w lokalu"
            Case EKluczKosztow.IloscZuzyciaWRozliczeniu
                Return "Ilość zużyta wg mierników w tym rozliczeniu"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Chooses a default cost key from a unit type. For example, CJm.eJmTyp.m3 gives
    ''' WielkoscZuzycia (6) and M2Dod gives PowierzchniaDodatkowa (4). Udzial and every unit type
    ''' not listed both map to EKluczKosztow.Udzial.
    ''' </summary>
    Public Shared Function GetKluczKosztowDlaTypJm(ByVal lJmTyp As CJm.eJmTyp) As CSkladnikRozliczenia.EKluczKosztow
        Select Case lJmTyp
            Case CJm.eJmTyp.Lokal
                Return CSkladnikRozliczenia.EKluczKosztow.Lokal
            Case CJm.eJmTyp.M2
                Return CSkladnikRozliczenia.EKluczKosztow.Powierzchnia
            Case CJm.eJmTyp.M2Dod
                Return CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDodatkowa
            Case CJm.eJmTyp.M2Dod2
                Return CSkladnikRozliczenia.EKluczKosztow.PowierzchniaDod2
            Case CJm.eJmTyp.M2_M2Dod
                Return CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod
            Case CJm.eJmTyp.M2_M2Dod2
                Return CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod2
            Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                Return CSkladnikRozliczenia.EKluczKosztow.Pow_PowDod_PowDod2
            Case CJm.eJmTyp.m3
                Return CSkladnikRozliczenia.EKluczKosztow.WielkoscZuzycia
            Case CJm.eJmTyp.Osoba
                Return CSkladnikRozliczenia.EKluczKosztow.Osoba
            Case CJm.eJmTyp.Udzial
                Return CSkladnikRozliczenia.EKluczKosztow.Udzial
            Case Else
                Return CSkladnikRozliczenia.EKluczKosztow.Udzial
        End Select
    End Function

#Region " Properties "
    ''' <summary>
    ''' Exposes Parent as a CRozliczenie. It is Nothing until a parent is passed to a constructor,
    ''' assigned, or loaded by FillObjectFromDb.
    ''' </summary>
    Friend ReadOnly Property Rozliczenie() As CRozliczenie
        Get
            Return Parent
        End Get
    End Property

    ''' <summary>
    ''' Skladnik, StawkaVat and Jm may be reassigned freely, but they must hold an object whenever
    ''' SetSqlParams runs, since their Id is read without a check.
    ''' </summary>
    Friend Property Skladnik() As CSkladnik
        Get
            Return mvarSkladnik
        End Get
        Set(ByVal Value As CSkladnik)
            mvarSkladnik = Value
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal Value As CStawkaVat)
            mvarStawkaVat = Value
        End Set
    End Property

    Friend Property Jm() As CJm
        Get
            Return mvarJm
        End Get
        Set(ByVal Value As CJm)
            mvarJm = Value
        End Set
    End Property

    Friend Property CenaNetto() As Decimal
        Get
            Return mvarCenaNetto
        End Get
        Set(ByVal Value As Decimal)
            mvarCenaNetto = Value
        End Set
    End Property

    Friend Property SrednieBezMiernikow() As CApp.YesNo
        Get
            Return mvarSrednieBezMiernikow
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarSrednieBezMiernikow = Value
        End Set
    End Property

    Friend Property IloscBezMiernikow() As Decimal
        Get
            Return mvarIloscBezMiernikow
        End Get
        Set(ByVal Value As Decimal)
            mvarIloscBezMiernikow = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other unit properties, this one may be Nothing; it is then saved as DBNull.
    ''' </summary>
    Friend Property JmBezMiernikow() As CJm
        Get
            Return mvarJmBezMiernikow
        End Get
        Set(ByVal Value As CJm)
            mvarJmBezMiernikow = Value
        End Set
    End Property

    Friend Property RozliczRoznice() As CApp.YesNo
        Get
            Return mvarRozliczRoznice
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarRozliczRoznice = Value
        End Set
    End Property

    Friend Property KluczRoznic() As EKluczRoznic
        Get
            Return mvarKluczRoznic
        End Get
        Set(ByVal Value As EKluczRoznic)
            mvarKluczRoznic = Value
        End Set
    End Property

    Friend Property RozliczBezMiernikow() As CApp.YesNo
        Get
            Return mvarRozliczBezMiernikow
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarRozliczBezMiernikow = Value
        End Set
    End Property

    Friend Property WrNettoKosztow() As Decimal
        Get
            Return mvarWrNettoKosztow
        End Get
        Set(ByVal Value As Decimal)
            mvarWrNettoKosztow = Value
        End Set
    End Property

    Friend Property KluczKosztow() As EKluczKosztow
        Get
            Return mvarKluczKosztow
        End Get
        Set(ByVal Value As EKluczKosztow)
            mvarKluczKosztow = Value
        End Set
    End Property

    Friend Property Zaliczki() As CApp.YesNo
        Get
            Return mvarZaliczki
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarZaliczki = Value
        End Set
    End Property

    Friend Property NazwaRoznicUjemnych() As String
        Get
            Return mvarNazwaRoznicUjemnych
        End Get
        Set(ByVal Value As String)
            mvarNazwaRoznicUjemnych = Value
        End Set
    End Property

    Friend Property NazwaRoznicDodatnich() As String
        Get
            Return mvarNazwaRoznicDodatnich
        End Get
        Set(ByVal Value As String)
            mvarNazwaRoznicDodatnich = Value
        End Set
    End Property

    Friend Property LiczCene() As CApp.YesNo
        Get
            Return mvarLiczCene
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarLiczCene = Value
        End Set
    End Property

    Friend Property NazwaPozycji() As String
        Get
            Return mvarNazwaPozycji
        End Get
        Set(ByVal Value As String)
            mvarNazwaPozycji = Value
        End Set
    End Property

    Friend Property OkresZaliczki() As EOkresZaliczki
        Get
            Return mvarOkresZaliczki
        End Get
        Set(ByVal Value As EOkresZaliczki)
            mvarOkresZaliczki = Value
        End Set
    End Property

    Friend Property StalaCena() As CApp.YesNo
        Get
            Return mvarStalaCena
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarStalaCena = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes effect on save only when InnaDataOdDo is Yes; otherwise SetSqlParams writes the
    ''' parent's dates instead.
    ''' </summary>
    Public Property DataOd() As Date
        Get
            Return mvarDataOd
        End Get
        Set(ByVal Value As Date)
            mvarDataOd = Value
        End Set
    End Property
    Public Property DataDo() As Date
        Get
            Return mvarDataDo
        End Get
        Set(ByVal Value As Date)
            mvarDataDo = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts days inclusively. Equal dates give 0 + 1 = 1, and DataDo 30 days after DataOd gives
    ''' 31. If DataDo is before DataOd, the result is zero or negative. On a new object not yet
    ''' loaded, both dates are today, so the result is 1.
    ''' </summary>
    Friend ReadOnly Property IloscDni() As Integer
        Get
            Return DateDiff(DateInterval.Day, Me.DataOd, Me.DataDo) + 1
        End Get
    End Property

    'właściwości wyznaczane na podstawie powyższych ustawień 
    Public ReadOnly Property ObInfEnCieplnaWrKosztM2() As Decimal
        Get
            If ObInfEnCieplnaPowierzchnia > 0 Then
                Return Format(Me.ObInfEnCieplnaWrKoszt / ObInfEnCieplnaPowierzchnia, "0.00")
            Else
                Return 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Not rounded, unlike ObInfEnCieplnaWrKosztM2. For example, 1200 / 300 gives 4. An area of
    ''' zero or less returns 0 so that no division by zero occurs.
    ''' </summary>
    Public ReadOnly Property ObInfEnCieplnaIloscNaM2() As Decimal
        Get
            If ObInfEnCieplnaPowierzchnia > 0 Then
                Return Me.ObInfEnCieplnaIloscDost / ObInfEnCieplnaPowierzchnia
            Else
                Return 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Fixed plus variable purchase amounts; both ObInfEnCieplnaWrKosztM2 and
    ''' ObInfEnCieplnaCenaZaJm divide this total.
    ''' </summary>
    Public ReadOnly Property ObInfEnCieplnaWrKoszt() As Decimal
        Get
            Return Me.ObInfEnCieplnaWrZakupSt + Me.ObInfEnCieplnaWrZakupZm
        End Get
    End Property
    ''' <summary>
    ''' Cost per delivered unit, such as 1500 / 500 = 3. A delivered quantity of zero or less
    ''' returns 0. This value has no column in SetSqlFields, so it is never saved.
    ''' </summary>
    Public ReadOnly Property ObInfEnCieplnaCenaZaJm() As Decimal
        Get
            If Me.ObInfEnCieplnaIloscDost > 0 Then
                Return Me.ObInfEnCieplnaWrKoszt / Me.ObInfEnCieplnaIloscDost
            Else
                Return 0.0
            End If
        End Get
    End Property

#End Region
End Class
