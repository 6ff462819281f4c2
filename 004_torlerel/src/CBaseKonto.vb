''' <summary>
''' Base class for ledger accounts that are saved and loaded through the CBaseDbObjectItem column
''' and parameter cycle. SetSqlFields lists the columns, FillObjectFromDb reads a row and loads the
''' linked dictionary, interest kind and bank account objects at once, and SetSqlParams writes them
''' back with NULL for each link that is absent. An account is dictionary-based when mvarSlownik is
''' set, and it addresses one dictionary entry when mvarPozycjaSlownika is also set; TypKonta,
''' Nazwa, ToText and IdPozycjiSlownika all branch on these two references. The entry is never read
''' from the row; it is attached by FillSlownikowe, by FillByNrKonta (which splits a trailing
''' numeric suffix off the account number) or through the PozycjaSlownika setter. Subclasses supply
''' numbering, the stored value string and the analytic and root checks.
''' </summary>
Public MustInherit Class CBaseKonto
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Kind of account, not stored in any column; TypKonta derives it from which of mvarSlownik and
    ''' mvarPozycjaSlownika are set.
    ''' </summary>
    Public Enum eTypKonta
        Zwykle = 0
        Slownikowe = 1
        PozycjaSlownika = 2
    End Enum

    Protected mvarNr As Integer = 0
    Protected mvarNrKonta As String = ""
    Private mvarRozrachunkowe As Boolean = False
    Private mvarNrKontaMaOdsetek As String = ""

    ''' <summary>
    ''' Raw NrKontaValue as read from the row. The value saved comes from the subclass's
    ''' GetNrKontaValue instead, and this raw value is exposed unchanged through
    ''' NrKontaValueBezPozycjiSl.
    ''' </summary>
    Protected mvarNrKontaValue As String = ""
    ''' <summary>
    ''' Non-Nothing marks a dictionary account (Slownikowe) and supplies IdSlownika on save.
    ''' </summary>
    Protected mvarSlownik As CSlownik
    ''' <summary>
    ''' Set when the account addresses a single dictionary entry; while set, it also takes over
    ''' Nazwa and ToText.
    ''' </summary>
    Protected mvarPozycjaSlownika As CPozycjaSlownika

    ''' <summary>
    ''' New accounts start active (Yes).
    ''' </summary>
    Private mvarAkt As CApp.YesNo = CApp.YesNo.Yes
    ''' <summary>
    ''' Non-Nothing turns on LiczOdsetki and supplies IdRodzajuOdsetek on save.
    ''' </summary>
    Private mvarRodzajOdsetek As CRodzajOdsetek
    Private mvarRachunekBankowy As CRachunekBankowy

    Protected MustOverride Function FillByNrKontaValue(ByVal lStrNrKontaValue As String) As CRet
    Protected MustOverride Function FillByNrKontaValue(ByVal lObjDb As CDb, ByVal lStrNrKontaValue As String) As CRet
    Public MustOverride Function GetNewNr() As Integer

    ''' <summary>
    ''' Subclass computes the value written to the NrKontaValue column; NrKontaValue only wraps this
    ''' call.
    ''' </summary>
    Protected MustOverride Function GetNrKontaValue() As String
    Protected MustOverride Function IsAnalityczne() As Boolean
    Public MustOverride Function IsRoot() As Boolean

    Public MustOverride Property Nr() As Integer
    Public MustOverride ReadOnly Property NrKonta() As String

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    ''' <summary>
    ''' Chooses the load path. A dictionary entry id above zero loads the account together with that
    ''' entry via FillSlownikowe, which also checks that the entry belongs to the account's
    ''' dictionary. Zero or a negative entry id loads the plain account by id.
    ''' </summary>
    Protected Function Init(ByVal lInt32Id As Integer, ByVal lIntIdPozycjiSlownika As Integer) As CRet
        If Not IsNothing(lInt32Id) Then
            If Not IsNothing(lIntIdPozycjiSlownika) AndAlso lIntIdPozycjiSlownika > 0 Then
                Init = FillSlownikowe(lInt32Id, lIntIdPozycjiSlownika)
            Else
                Init = Fill(lInt32Id)
            End If
        Else
            Init = New CRet(False, "Złe parametry: Init")
        End If
    End Function

    Protected Overrides Function InnerName() As String
        Return "CBaseKonto"
    End Function

    ''' <summary>
    ''' Column names must match those read in FillObjectFromDb and the @-parameters in SetSqlParams;
    ''' the base class's columns are added first.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Nr")
        lTbFields.Add("NrKonta")
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("IdSlownika")
        lTbFields.Add("Rozrachunkowe")
        lTbFields.Add("NrKontaMaOdsetek")
        lTbFields.Add("Akt")
        lTbFields.Add("IdRodzajuOdsetek")
        lTbFields.Add("Zespol")
        lTbFields.Add("IdRachunkuBankowego")
    End Sub

    ''' <summary>
    ''' Each non-NULL foreign key creates and fills its related object on the same Db right away, so
    ''' one load runs an extra query per link. A NULL key sets the reference to Nothing, and that is
    ''' what Slownikowe, LiczOdsetki and the bank account branch of SetSqlParams test.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarNr = CInt(lObjRow("Nr"))
        mvarNrKonta = CStr(lObjRow("NrKonta"))
        mvarNrKontaValue = CStr(lObjRow("NrKontaValue"))
        If Not IsDBNull(lObjRow("IdSlownika")) Then
            mvarSlownik = New CSlownik(Db)
            mvarSlownik.Fill(CInt(lObjRow("IdSlownika")))
        Else
            mvarSlownik = Nothing
        End If
        mvarRozrachunkowe = CBool(lObjRow("Rozrachunkowe"))
        mvarNrKontaMaOdsetek = CStr(lObjRow("NrKontaMaOdsetek"))
        mvarAkt = CType(CInt(lObjRow("Akt")), CApp.YesNo)
        If Not IsDBNull(lObjRow("IdRodzajuOdsetek")) Then
            mvarRodzajOdsetek = New CRodzajOdsetek(Db)
            mvarRodzajOdsetek.Fill(CInt(lObjRow("IdRodzajuOdsetek")))
        Else
            mvarRodzajOdsetek = Nothing
        End If
        If Not IsDBNull(lObjRow("IdRachunkuBankowego")) Then
            mvarRachunekBankowy = New CRachunekBankowy(Db)
            mvarRachunekBankowy.Fill(CInt(lObjRow("IdRachunkuBankowego")))
        Else
            mvarRachunekBankowy = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Values are added only for insert and update; other command types get just the base
    ''' parameters.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Nr", mvarNr))
                ' NrKonta and NrKontaValue go through the subclass overrides, so the saved values
                ' are whatever those compute, not necessarily what was loaded.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta", NrKonta))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaValue", NrKontaValue))
                ' IdSlownika is written only for dictionary accounts; otherwise it is NULL.
                If Slownikowe Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSlownika", mvarSlownik.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSlownika", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rozrachunkowe", mvarRozrachunkowe))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaOdsetek", mvarNrKontaMaOdsetek))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Akt", mvarAkt))
                If LiczOdsetki Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRodzajuOdsetek", mvarRodzajOdsetek.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRodzajuOdsetek", DBNull.Value))
                End If
                ' Zespol comes from the first character of NrKonta, e.g. account 201-05 is saved
                ' with Zespol 2.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Zespol", Zespol))
                If IsNothing(mvarRachunekBankowy) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRachunkuBankowego", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRachunkuBankowego", mvarRachunekBankowy.Id))
                End If
        End Select
    End Sub
    Public Overrides Function ToText() As String
        ' Accounts addressing a dictionary entry show the entry's name after the account number;
        ' other kinds show Nazwa.
        If TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then Return NrKonta & " " & PozycjaSlownika.Nazwa Else Return NrKonta & " " & Nazwa
    End Function
    ''' <summary>
    ''' Tries an exact NrKonta match first. If that fails, the part after the last dash is treated
    ''' as an entry number. For 201-05-12 the reversed string puts the dash at position 3, and Right
    ''' gives -12, which IsNumeric accepts; account 201-05 is then looked up and, if it is a
    ''' dictionary account, entry 12 of its dictionary is loaded. A missing entry resets Id to 0. An
    ''' unknown prefix or a non-dictionary account resets Id and returns failure with an empty
    ''' message. With no dash, or a non-numeric suffix, the first lookup's failure is returned.
    ''' </summary>
    Friend Function FillByNrKonta(ByVal lStrNrKonta As String) As CRet
        Dim lRet As CRet
        Dim lIntPos As Integer
        Dim lStrBezNrPoz As String = ""
        Dim lStrNrInSl As String = ""

        lStrBezNrPoz = lStrNrKonta
        lRet = FillByField("NrKonta", lStrBezNrPoz)
        If Not lRet.BResult Then
            '' Sppr. czy nie konto zakończone nr w słowniku
            lIntPos = InStr(StrReverse(lStrBezNrPoz), "-")
            If (lIntPos > 0) AndAlso IsNumeric(Right(lStrBezNrPoz, lIntPos)) Then
                lStrBezNrPoz = Left(lStrBezNrPoz, Len(lStrBezNrPoz) - lIntPos)
                lRet = FillByField("NrKonta", lStrBezNrPoz)
                If lRet.BResult AndAlso Slownikowe Then
                    mvarPozycjaSlownika = New CPozycjaSlownika(Db)
                    ' lIntPos counts the dash as well, so the last lIntPos - 1 characters are the
                    ' entry number without it.
                    lStrNrInSl = Right(lStrNrKonta, lIntPos - 1)
                    lRet = mvarPozycjaSlownika.FillByFields(New String() {"IdSlownika", "NrWSlowniku"}, _
                                                            New Object() {Slownik.Id, CInt(lStrNrInSl)})
                    ' Id 0 marks the account as not loaded even though the prefix lookup
                    ' succeeded.
                    If Not lRet.BResult Then Id = 0
                Else
                    Id = 0
                    lRet = New CRet(False, "")
                End If
            End If
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Same split as the overload above; the exact-match lookup and the entry lookup take the given
    ''' lObjDb.
    ''' </summary>
    Friend Function FillByNrKonta(ByVal lObjDb As CDb, ByVal lStrNrKonta As String) As CRet
        Dim lRet As CRet
        Dim lIntPos As Integer
        Dim lStrBezNrPoz As String = ""
        Dim lStrNrInSl As String = ""

        lStrBezNrPoz = lStrNrKonta
        lRet = FillByField(lObjDb, "NrKonta", lStrBezNrPoz)
        If Not lRet.BResult Then
            '' Sppr. czy nie konto zakończone nr w słowniku
            lIntPos = InStr(StrReverse(lStrBezNrPoz), "-")
            If (lIntPos > 0) AndAlso IsNumeric(Right(lStrBezNrPoz, lIntPos)) Then
                lStrBezNrPoz = Left(lStrBezNrPoz, Len(lStrBezNrPoz) - lIntPos)
                lRet = FillByField("NrKonta", lStrBezNrPoz)
                If lRet.BResult AndAlso Slownikowe Then
                    mvarPozycjaSlownika = New CPozycjaSlownika
                    lStrNrInSl = Right(lStrNrKonta, lIntPos - 1)
                    lRet = mvarPozycjaSlownika.FillByFields(lObjDb, New String() {"IdSlownika", "NrWSlowniku"}, _
                                                            New Object() {Slownik.Id, CInt(lStrNrInSl)})
                    If Not lRet.BResult Then Id = 0
                Else
                    Id = 0
                    lRet = New CRet(False, "")
                End If
            End If
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Loads the account by id and then the entry by its own id. The entry's parent dictionary must
    ''' be the account's dictionary; otherwise the object is reset with Fill(-1) and a mismatch
    ''' error is returned. An account that is missing or is not dictionary-based yields Konto nie
    ''' istnieje.
    ''' </summary>
    Friend Function FillSlownikowe(ByVal lIntId As Integer, ByVal lIntIdWSlowniku As Integer) As CRet
        Dim lRet As CRet

        lRet = Fill(lIntId)
        If lRet.BResult AndAlso Slownikowe Then
            mvarPozycjaSlownika = New CPozycjaSlownika(Db)
            lRet = mvarPozycjaSlownika.Fill(lIntIdWSlowniku)
            If CType(mvarPozycjaSlownika.Parent, CSlownik).Id <> Slownik.Id Then
                Fill(-1)
                lRet = New CRet(False, "Niezgodność pozycji słownika ze słownikiem.")
            End If
        Else
            lRet = New CRet(False, "Konto nie istnieje.")
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' This is the value SetSqlParams saves, not the raw loaded one.
    ''' </summary>
    Friend ReadOnly Property NrKontaValue() As String
        Get
            NrKontaValue = GetNrKontaValue()
        End Get
    End Property

    Friend ReadOnly Property NrKontaValueBezPozycjiSl() As String
        Get
            NrKontaValueBezPozycjiSl = mvarNrKontaValue
        End Get
    End Property

    Friend ReadOnly Property Analityczne() As Boolean
        Get
            Analityczne = IsAnalityczne()
        End Get
    End Property

    Friend ReadOnly Property Slownikowe() As Boolean
        Get
            Slownikowe = Not IsNothing(mvarSlownik)
        End Get
    End Property

    Friend ReadOnly Property SlownikowePozycja() As Boolean
        Get
            SlownikowePozycja = Not IsNothing(mvarPozycjaSlownika)
        End Get
    End Property

    ''' <summary>
    ''' Both references set gives PozycjaSlownika, only the dictionary gives Slownikowe, and
    ''' anything else gives Zwykle, including an entry without a dictionary.
    ''' </summary>
    Friend ReadOnly Property TypKonta() As eTypKonta
        Get
            If Not IsNothing(mvarSlownik) And Not IsNothing(mvarPozycjaSlownika) Then
                TypKonta = eTypKonta.PozycjaSlownika
            Else
                If Not IsNothing(mvarSlownik) And IsNothing(mvarPozycjaSlownika) Then
                    TypKonta = eTypKonta.Slownikowe
                Else
                    TypKonta = eTypKonta.Zwykle
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Parses the first character of NrKonta, so NrKonta must start with a digit or CInt throws.
    ''' </summary>
    Friend ReadOnly Property Zespol() As Integer
        Get
            Zespol = CInt(Left(NrKonta, 1))
        End Get
    End Property

    Friend Property Slownik() As CSlownik
        Get
            Return mvarSlownik
        End Get
        Set(ByVal Value As CSlownik)
            mvarSlownik = Value
        End Set
    End Property

    Friend Property PozycjaSlownika() As CPozycjaSlownika
        Get
            Return mvarPozycjaSlownika
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            mvarPozycjaSlownika = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 for accounts that do not address a dictionary entry.
    ''' </summary>
    Friend ReadOnly Property IdPozycjiSlownika() As Integer
        Get
            If TypKonta = eTypKonta.PozycjaSlownika Then
                IdPozycjiSlownika = PozycjaSlownika.Id
            Else
                IdPozycjiSlownika = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' The account's own name, not the entry's, for both dictionary kinds; empty for plain
    ''' accounts.
    ''' </summary>
    Public ReadOnly Property NazwaSlownikowe() As String
        Get
            If TypKonta = eTypKonta.PozycjaSlownika Or TypKonta = eTypKonta.Slownikowe Then
                NazwaSlownikowe = MyBase.Nazwa
            Else
                NazwaSlownikowe = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' With an entry attached, both reading and writing go to the entry's name and leave the
    ''' account's own name as it is; NazwaSlownikowe still reaches the account's name.
    ''' </summary>
    Public Overrides Property Nazwa() As String
        Get
            If IsNothing(PozycjaSlownika) Then
                Nazwa = MyBase.Nazwa
            Else
                Nazwa = PozycjaSlownika.Nazwa
            End If
        End Get
        Set(ByVal lStrNazwa As String)
            If IsNothing(PozycjaSlownika) Then
                MyBase.Nazwa = lStrNazwa
            Else
                PozycjaSlownika.Nazwa = lStrNazwa
            End If
        End Set
    End Property

    Friend Property Rozrachunkowe() As Boolean
        Get
            Rozrachunkowe = mvarRozrachunkowe
        End Get
        Set(ByVal Value As Boolean)
            mvarRozrachunkowe = Value
        End Set
    End Property

    Friend Property NrKontaMaOdsetek() As String
        Get
            Return mvarNrKontaMaOdsetek
        End Get
        Set(ByVal Value As String)
            mvarNrKontaMaOdsetek = Value
        End Set
    End Property

    Friend Property Akt() As CApp.YesNo
        Get
            Akt = mvarAkt
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAkt = Value
        End Set
    End Property

    Friend Property RodzajOdsetek() As CRodzajOdsetek
        Get
            Return mvarRodzajOdsetek
        End Get
        Set(ByVal Value As CRodzajOdsetek)
            mvarRodzajOdsetek = Value
        End Set
    End Property

    ''' <summary>
    ''' Derived from whether an interest kind is set, so there is no separate flag to keep in step.
    ''' </summary>
    Friend ReadOnly Property LiczOdsetki() As Boolean
        Get
            LiczOdsetki = Not IsNothing(mvarRodzajOdsetek)
        End Get
    End Property

    Friend Property RachunekBankowy() As CRachunekBankowy
        Get
            Return mvarRachunekBankowy
        End Get
        Set(ByVal Value As CRachunekBankowy)
            mvarRachunekBankowy = Value
        End Set
    End Property

End Class
