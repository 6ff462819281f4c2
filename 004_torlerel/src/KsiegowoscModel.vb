' Maps four kinds of entry records to their own tables: two posted entries and two template
' entries. Each class names its table, lists its columns in SetSqlFields, supplies matching
' @-parameters for insert and update in SetSqlParams, and reads a DataRow back in
' FillObjectFromDb. Every override calls the base version first, so the inherited columns and
' parameters come before the class's own. Constructors chain to the parameterless one, set Db or
' Parent, and call Fill only for a positive id. When Fill runs with no Parent, FillObjectFromDb
' loads the owner from the row's foreign key. The two posted-entry classes also build the account
' and settlement objects that CBaseZapis asks for.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public Class CZapisKsiegowy
    Inherits CBaseZapis

    Private mvarKwotaWn As Decimal = 0
    Private mvarKwotaMa As Decimal = 0
    ''' <summary>
    ''' Nothing is saved as DBNull in IdCechyZapisu, and a DBNull read back sets this to Nothing
    ''' again.
    ''' </summary>
    Public CechaZapisu As CCechaZapisu = Nothing

    ''' <summary>
    ''' Every other constructor chains here, so Konto always starts as an empty CKonto before any
    ''' Fill replaces its data.
    ''' </summary>
    Friend Sub New()
        Konto = New CKonto()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()
        ' A zero or negative id leaves a new, unsaved object with default amounts.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is assigned before Fill, so FillObjectFromDb keeps this owner instead of loading
        ' a separate CPozycjaDokumentu from the row.
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZapisy"
    End Function

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The entry was loaded on its own, so the owning document position is fetched by
        ' IdPozycjiDokumentu. ZapisP, KontaP and the document properties all cast Parent to
        ' CPozycjaDokumentu.
        If IsNothing(Parent) Then
            Parent = New CPozycjaDokumentu(Db)
            Parent.Fill(CInt(lObjRow("IdPozycjiDokumentu")))
        End If
        mvarKwotaWn = CDec(lObjRow("KwotaWn"))
        mvarKwotaMa = CDec(lObjRow("KwotaMa"))
        ' The Else branch clears any feature left from an earlier fill of the same object.
        If Not IsDBNull(lObjRow("IdCechyZapisu")) Then
            CechaZapisu = New CCechaZapisu(Db)
            CechaZapisu.Fill(CInt(lObjRow("IdCechyZapisu")))
        Else
            CechaZapisu = Nothing
        End If
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set before saving. KontaP and IdZapisuP are not stored fields:
                ' they are worked out from the sibling entries of the same position at the moment
                ' of the save.
                lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiDokumentu", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@KwotaWn", mvarKwotaWn))
                lObjCmd.Parameters.Add(New SqlParameter("@KwotaMa", mvarKwotaMa))
                lObjCmd.Parameters.Add(New SqlParameter("@KontaP", KontaP))
                If IsNothing(ZapisP) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdZapisuP", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdZapisuP", ZapisP.Id))
                End If
                If IsNothing(CechaZapisu) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdCechyZapisu", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdCechyZapisu", CechaZapisu.Id))
                End If

        End Select
    End Sub

    ''' <summary>
    ''' These are the same six columns that SetSqlParams supplies as parameters; keep both lists in
    ''' step when adding a column.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPozycjiDokumentu")
        lTbFields.Add("KwotaWn")
        lTbFields.Add("KwotaMa")
        lTbFields.Add("KontaP")
        lTbFields.Add("IdZapisuP")
        lTbFields.Add("IdCechyZapisu")
    End Sub

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
    End Sub

    ''' <summary>
    ''' The account is created on this entry's Db and filled from both the account id and the
    ''' dictionary position id.
    ''' </summary>
    Protected Overrides Function ProtGetNewKonto(lIdKonta As Int32, lIdPozycjiSlownika As Int32) As CBaseKonto
        Dim lObjKonto As New CKonto(Db)
        lObjKonto.FillIdKontaIdPozycjiSlownika(lIdKonta, lIdPozycjiSlownika)
        Return lObjKonto
    End Function

    Protected Overrides Function ProtGetNewRozrachunek(lTyp As CApp.eTypRozrachunku) As CBaseRozrachunek
        Dim lObjRozrachunek As New CRozrachunekKs
        lObjRozrachunek.Zapis = Me
        ' Auto picks the side with the larger amount: Wn 100, Ma 0 gives Wn, and Wn 0, Ma 50 gives
        ' Ma. Equal amounts, such as both zero, fall to Ma.
        If lTyp = eTypRozrachunku.Auto Then
            If mvarKwotaWn > mvarKwotaMa Then
                lObjRozrachunek.Typ = eTypRozrachunku.Wn
            Else
                lObjRozrachunek.Typ = eTypRozrachunku.Ma
            End If
        Else
            lObjRozrachunek.Typ = lTyp
        End If
        Return lObjRozrachunek
    End Function

    ''' <summary>
    ''' Pairs entries within one position. Entry 0 pairs with entry 1, or with Nothing if it stands
    ''' alone, and every other entry pairs with entry 0. With three entries: 0→1, 1→0, 2→0.
    ''' </summary>
    Public ReadOnly Property ZapisP As CZapisKsiegowy
        Get
            If Index = 0 Then
                If CType(Parent, CPozycjaDokumentu).Zapisy.Count > 1 Then
                    Return CType(Parent, CPozycjaDokumentu).Zapisy(1)
                Else
                    Return Nothing
                End If
            Else
                Return CType(Parent, CPozycjaDokumentu).Zapisy(0)
            End If
        End Get
    End Property

    Friend ReadOnly Property PozycjaDokumentu As CPozycjaDokumentu
        Get
            Return CType(Parent, CPozycjaDokumentu)
        End Get
    End Property

    Friend Property KwotaWn As Decimal
        Get
            Return mvarKwotaWn
        End Get
        Set(value As Decimal)
            ' Rounds to two places through text; 12.3456 is stored as 12.35. Formatting and
            ' parsing both use the current culture.
            mvarKwotaWn = CDec(value.ToString("0.00"))
        End Set
    End Property

    Friend Property KwotaMa As Decimal
        Get
            Return mvarKwotaMa
        End Get
        Set(value As Decimal)
            mvarKwotaMa = CDec(value.ToString("0.00"))
        End Set
    End Property

    ''' <summary>
    ''' Entry 0 gets the account numbers of all other entries joined with ";" and cut to 200
    ''' characters. Every other entry gets entry 0's account number. For accounts 201, 402 and 403
    ''' this gives entry 0 "402;403" and entries 1 and 2 "201". Any exception returns what was built
    ''' so far, which is empty for a non-zero index.
    ''' </summary>
    Friend ReadOnly Property KontaP As String
        Get
            Dim lStrKontaP As String = ""
            Try
                If Index = 0 Then
                    For Each lObjZapis As CZapisKsiegowy In CType(Parent, CPozycjaDokumentu).Zapisy
                        If lObjZapis.Index > 0 Then lStrKontaP &= IIf(lStrKontaP = "", "", ";") & lObjZapis.Konto.NrKonta
                    Next
                    Return Left(lStrKontaP, 200)
                Else
                    Return CType(Parent, CPozycjaDokumentu).Zapisy(0).Konto.NrKonta
                End If
            Catch ex As Exception
                Return lStrKontaP
            End Try
        End Get
    End Property

    Public ReadOnly Property DokumentKsiegowy As CDokumentKsiegowy
        Get
            ' Goes up two levels, from entry to position to the document that owns the position.
            Return CType(Parent, CPozycjaDokumentu).Parent
        End Get
    End Property

    Public Overrides ReadOnly Property Dokument As CBaseDokument
        Get
            Return CType(Parent, CPozycjaDokumentu).Parent
        End Get
    End Property

End Class

Public Class CZapisPozaksiegowy
    Inherits CBaseZapis

    Private mvarOpis As String = ""
    Private mvarKwota As Decimal = 0

    Friend Sub New()
        ' Off-ledger entries start with a CKontoPozaksiegowe instead of a CKonto.
        Konto = New CKontoPozaksiegowe
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZapisyPozaksiegowe"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Opis")
        lTbFields.Add("Kwota")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Unlike posted entries, there is no position level here: the parent is the
        ' CDokumentPozaksiegowy itself, found by IdDokumentu.
        If IsNothing(Parent) Then
            Parent = New CDokumentPozaksiegowy(Db)
            Parent.Fill(CInt(lObjRow("IdDokumentu")))
        End If
        mvarOpis = CStr(lObjRow("Opis"))
        mvarKwota = CDec(lObjRow("Kwota"))
    End Sub

    ''' <summary>
    ''' Only Opis and Kwota are added here. This class has no counterpart or feature columns, and
    ''' its amount setter does no rounding.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@Opis", mvarOpis))
                lObjCmd.Parameters.Add(New SqlParameter("@Kwota", Kwota))
        End Select
    End Sub

    Protected Overrides Function ProtGetNewKonto(lIdKonta As Integer, lIdPozycjiSlownika As Integer) As CBaseKonto
        Dim lObjKonto As New CKontoPozaksiegowe(Db)
        lObjKonto.FillIdKontaIdPozycjiSlownika(lIdKonta, lIdPozycjiSlownika)
        Return lObjKonto
    End Function

    ''' <summary>
    ''' Auto takes the side from the sign of Kwota through TypZapisu. Any other type is copied as
    ''' given.
    ''' </summary>
    Protected Overrides Function ProtGetNewRozrachunek(lTyp As CApp.eTypRozrachunku) As CBaseRozrachunek
        Dim lObjRozrachunek As New CRozrachunekPoza
        lObjRozrachunek.Zapis = Me
        If lTyp = eTypRozrachunku.Auto Then
            Select Case TypZapisu
                Case WnMa.Wn
                    lObjRozrachunek.Typ = eTypRozrachunku.Wn
                Case WnMa.Ma
                    lObjRozrachunek.Typ = eTypRozrachunku.Ma
            End Select
        Else
            lObjRozrachunek.Typ = lTyp
        End If
        Return lObjRozrachunek
    End Function

    Friend ReadOnly Property TypZapisu As CApp.WnMa
        Get
            ' Zero or negative amounts count as Wn and positive ones as Ma, so 0 gives Wn and 25
            ' gives Ma.
            Return IIf(mvarKwota <= 0, WnMa.Wn, WnMa.Ma)
        End Get
    End Property

    ''' <summary>
    ''' Builds a display label from an account's type and an amount's sign. A positive amount maps
    ''' to Ma and a negative one to Wn. For a Kasa account, -50 gives "Wypłata (-)" and 50 gives
    ''' "Wpłata (+)". The result is empty when the account id is not positive, when the amount is
    ''' zero, or for a type not listed. Because And evaluates both operands, lObjKonto must not be
    ''' Nothing.
    ''' </summary>
    Friend ReadOnly Property GetTypZapisuAsText(lObjKonto As CKontoPozaksiegowe, lDecKwota As Decimal) As String
        Get
            Dim lStrTyp As String = ""
            If lObjKonto.Id > 0 And lDecKwota <> 0 Then
                Dim leWnMa As CApp.WnMa
                If lDecKwota > 0 Then leWnMa = CApp.WnMa.Ma Else leWnMa = CApp.WnMa.Wn
                Select Case lObjKonto.Typ.Typ
                    Case CTypKontaPoza.eTypPozaksiegowy.Kasa
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Wypłata (-)"
                            Case CApp.WnMa.Ma
                                lStrTyp = "Wpłata (+)"
                        End Select
                    Case CTypKontaPoza.eTypPozaksiegowy.Bank
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Wypłata (-)"
                            Case CApp.WnMa.Ma
                                lStrTyp = "Wpłata (+)"
                        End Select
                    Case CTypKontaPoza.eTypPozaksiegowy.Koszty
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Korekta (-)"
                            Case CApp.WnMa.Ma
                                lStrTyp = "Koszt (+)"
                        End Select
                    Case CTypKontaPoza.eTypPozaksiegowy.Przychody
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Korekta (-)"
                            Case CApp.WnMa.Ma
                                lStrTyp = "Przychód (+)"
                        End Select
                    Case CTypKontaPoza.eTypPozaksiegowy.Rozrachunki
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Obciążenie / wypł."
                            Case CApp.WnMa.Ma
                                lStrTyp = "Uznanie / wpłata"
                        End Select
                    Case CTypKontaPoza.eTypPozaksiegowy.Inne
                        Select Case leWnMa
                            Case CApp.WnMa.Wn
                                lStrTyp = "Zmniejszenie (-)"
                            Case CApp.WnMa.Ma
                                lStrTyp = "Zwiększenie (+)"
                        End Select
                End Select
            End If
            Return lStrTyp
        End Get
    End Property

    Friend Property Opis As String
        Get
            Return mvarOpis
        End Get
        Set(value As String)
            mvarOpis = value
        End Set
    End Property

    Friend Property Kwota As Decimal
        Get
            Return mvarKwota
        End Get
        Set(value As Decimal)
            mvarKwota = value
        End Set
    End Property

    Public Overrides ReadOnly Property Dokument As CBaseDokument
        Get
            ' Parent is the document itself here, so no extra level is walked.
            Return CType(Parent, CBaseDokument)
        End Get
    End Property

End Class

''' <summary>
''' Template counterpart of a posted entry. It stores an account number as text with an indicator, a
''' side and a fixed amount under a template position, rather than a linked account object.
''' </summary>
Public Class CZapisWzorcaKs
    Inherits CBaseDbObject

    Private mvarSort As Integer = 0
    Private mvarNrKonta As String = ""
    Private mvarWskaznik As Decimal = 0
    ''' <summary>
    ''' New template entries default to the Wn side until set otherwise.
    ''' </summary>
    Private mvarStrona As CApp.WnMa = CApp.WnMa.Wn
    Private mvarKwota As Decimal = 0

    Friend Sub New()

    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowKs"
    End Function

    ''' <summary>
    ''' InnerName and FriendName identify the class to the base. FriendName gives the same text as
    ''' CZapisWzorcaPoza.
    ''' </summary>
    Protected Overrides Function InnerName() As String
        Return "CZapisWzorcaKs"
    End Function

    Public Overrides Function FriendName() As String
        Return "Zapis wzorca księgowania"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPozycjiWzorca")
        lTbFields.Add("Sort")
        lTbFields.Add("NrKonta")
        lTbFields.Add("Wskaznik")
        lTbFields.Add("Strona")
        lTbFields.Add("Kwota")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A template entry loaded on its own fetches its owning CPozycjaWzorcaKs by
        ' IdPozycjiWzorca.
        If IsNothing(Parent) Then
            Parent = New CPozycjaWzorcaKs(Db)
            Parent.Fill(CInt(lObjRow("IdPozycjiWzorca")))
        End If
        mvarSort = CInt(lObjRow("Sort"))
        mvarNrKonta = CStr(lObjRow("NrKonta"))
        mvarWskaznik = CDec(lObjRow("Wskaznik"))
        ' The stored Strona value is cast straight to WnMa, so the column must hold one of that
        ' enum's values.
        mvarStrona = CType(lObjRow("Strona"), CApp.WnMa)
        mvarKwota = CDec(lObjRow("Kwota"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiWzorca", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Sort", mvarSort))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKonta", mvarNrKonta))
                lObjCmd.Parameters.Add(New SqlParameter("@Wskaznik", mvarWskaznik))
                lObjCmd.Parameters.Add(New SqlParameter("@Strona", mvarStrona))
                ' The property is read here and the field above; both give the same value.
                lObjCmd.Parameters.Add(New SqlParameter("@Kwota", Kwota))
        End Select
    End Sub

    Friend Property Sort As Int32
        Get
            Return mvarSort
        End Get
        Set(value As Int32)
            mvarSort = value
        End Set
    End Property

    Friend Property NrKonta As String
        Get
            Return mvarNrKonta
        End Get
        Set(value As String)
            mvarNrKonta = value
        End Set
    End Property

    Friend Property Wskaznik As Decimal
        Get
            Return mvarWskaznik
        End Get
        Set(value As Decimal)
            mvarWskaznik = value
        End Set
    End Property

    Friend Property Strona As CApp.WnMa
        Get
            Return mvarStrona
        End Get
        Set(value As CApp.WnMa)
            mvarStrona = value
        End Set
    End Property

    Friend Property Kwota As Decimal
        Get
            Return mvarKwota
        End Get
        Set(value As Decimal)
            ' The value is formatted to two decimals with space-grouped thousands, so 1234.567
            ' becomes text like "1 234.57". That text is passed to PVToDecimal with 2 to get the
            ' stored amount.
            mvarKwota = PVToDecimal(Format(value, "### ### ##0.00"), 2)
        End Set
    End Property

End Class

''' <summary>
''' Template entry for off-ledger documents. It carries a description instead of a side and amount,
''' and hangs directly under the template, not under a template position.
''' </summary>
Public Class CZapisWzorcaPoza
    Inherits CBaseDbObject

    Private mvarSort As Integer = 0
    Private mvarNrKonta As String = ""
    Private mvarWskaznik As Decimal = 0
    Private mvarOpis As String = ""

    Friend Sub New()

    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowPoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CZapisWzorcaPoza"
    End Function

    Public Overrides Function FriendName() As String
        Return "Zapis wzorca księgowania"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdWzorca")
        lTbFields.Add("Sort")
        lTbFields.Add("NrKonta")
        lTbFields.Add("Wskaznik")
        lTbFields.Add("Opis")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The owner is the CWzorzecPoza found by IdWzorca, matching the IdWzorca parameter written
        ' on save.
        If IsNothing(Parent) Then
            Parent = New CWzorzecPoza(Db)
            Parent.Fill(CInt(lObjRow("IdWzorca")))
        End If
        mvarSort = CInt(lObjRow("Sort"))
        mvarNrKonta = CStr(lObjRow("NrKonta"))
        mvarWskaznik = CDec(lObjRow("Wskaznik"))
        mvarOpis = CStr(lObjRow("Opis"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdWzorca", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Sort", mvarSort))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKonta", mvarNrKonta))
                lObjCmd.Parameters.Add(New SqlParameter("@Wskaznik", mvarWskaznik))
                lObjCmd.Parameters.Add(New SqlParameter("@Opis", mvarOpis))
        End Select
    End Sub

    Friend Property Sort As Int32
        Get
            Return mvarSort
        End Get
        Set(value As Int32)
            mvarSort = value
        End Set
    End Property

    Friend Property NrKonta As String
        Get
            Return mvarNrKonta
        End Get
        Set(value As String)
            mvarNrKonta = value
        End Set
    End Property

    Friend Property Wskaznik As Decimal
        Get
            Return mvarWskaznik
        End Get
        Set(value As Decimal)
            mvarWskaznik = value
        End Set
    End Property

    Friend Property Opis As String
        Get
            Return mvarOpis
        End Get
        Set(value As String)
            mvarOpis = value
        End Set
    End Property

End Class
