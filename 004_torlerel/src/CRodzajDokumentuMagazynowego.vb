' Models one warehouse document kind stored in tbRodzajeDokumentowMagazynowych and persisted
' through the sortable database item base class. RodzajDok is the central value: Typ, Rodzaj,
' DokumentMM and Kontrahent are all computed from it, and Typ is written to IdTypu on save rather
' than held in a field. The base class drives persistence through the overrides here. SetSqlFields
' names the columns, SetSqlParams supplies their values for insert and update, FillObjectFromDb
' reads a row back, and BeforeUpdate assigns UniId on insert. CreateDefaultValues seeds thirteen
' standard kinds into an empty table, and the combo helpers fill UI lists whose kind items depend
' on the chosen Typ.
Imports System.Data.SqlClient

Public Class CRodzajDokumentuMagazynowego
    Inherits torlerel.CBaseDbItemSort

    Private mvarSymbol As String = ""
    Private mvarRejestrDokumentow As CRejestrDokumentow
    ''' <summary>
    ''' A new kind starts with Netto until a loaded row or a caller changes it.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto

    ''' <summary>
    ''' P_ members (1–6) are grouped as Przychod by Typ and R_ members (12–17) as Rozchod. None has
    ''' neither and is the kind used for the ZAM default.
    ''' </summary>
    Public Enum eRodzajDok
        None = 0
        P_PZ = 1
        P_ZW_WZ = 2
        P_ZW_RW = 3
        P_MM_PL = 4
        P_PR_PL = 5
        P_BO = 6
        R_WZ = 12
        R_RW = 13
        R_MM_MI = 14
        R_PR_MI = 15
        R_PS = 16
        R_BO = 17
    End Enum

    Public Enum eRodzaj
        Wewnetrzny = 0
        Zewnetrzny = 1
    End Enum

    ''' <summary>
    ''' These numbers are what SetSqlParams stores in IdTypu, so Rozchod is saved as -1.
    ''' </summary>
    Public Enum eTyp
        None = 0
        Przychod = 1
        Rozchod = -1
    End Enum

    Public Enum eRodzajKontaMatTow
        KontoMagazynu = 1
        KontoWskazane = 2
    End Enum

    ''' <summary>
    ''' Only KontoWskazane and KontoLista produce a filter in SqlWhereKontaPrzeciw; KontoMagazynu
    ''' yields an empty string there.
    ''' </summary>
    Public Enum eRodzajKontaPrzeciw
        KontoLista = 1
        KontoWskazane = 2
        KontoMagazynu = 3
    End Enum

    Private mvarRodzajDok As eRodzajDok = eRodzajDok.None
    Private mvarNrKontaMatTow As String = ""
    Private mvarNrKontaPrzeciw As String = ""
    Private mvarRodzajKontaMatTow As eRodzajKontaMatTow = eRodzajKontaMatTow.KontoMagazynu
    Private mvarRodzajKontaPrzeciw As eRodzajKontaPrzeciw = eRodzajKontaPrzeciw.KontoMagazynu

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' This is the public entry point used by CreateDefaultValues; it only sets Db and loads
    ''' nothing.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Ids of zero or below skip Fill and leave every field at its default.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill runs, so it is already set while the row loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#Region " Combos "
    ''' <summary>
    ''' Items are appended without clearing, so the indices 0–2 chosen below match the items only
    ''' when the combo starts empty.
    ''' </summary>
    Friend Sub FillCboTyp(lObjCbo As System.Windows.Forms.ComboBox, lSelectedTyp As eTyp)
        lObjCbo.Items.Add(New CListItem(eTyp.None, "Nie zmienia stanów magazynowych"))
        lObjCbo.Items.Add(New CListItem(eTyp.Przychod, "Przychód"))
        lObjCbo.Items.Add(New CListItem(eTyp.Rozchod, "Rozchód"))
        ' A value outside the three cases leaves the selection untouched.
        Select Case lSelectedTyp
            Case eTyp.None
                lObjCbo.SelectedIndex = 0
            Case eTyp.Przychod
                lObjCbo.SelectedIndex = 1
            Case eTyp.Rozchod
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub
    ''' <summary>
    ''' Unlike FillCboTyp this clears first, so it can be called again whenever the chosen Typ
    ''' changes. A selection is made only when lSelectedRodzaj belongs to the group listed for lTyp;
    ''' for example, R_WZ with lTyp Przychod adds the six P_ items and selects none.
    ''' </summary>
    Friend Sub FillCboRodzajDok(lObjCbo As System.Windows.Forms.ComboBox, lSelectedRodzaj As eRodzajDok, lTyp As eTyp)
        lObjCbo.Items.Clear()
        Select Case lTyp
            Case eTyp.None
                ' With no stock effect, the only offered kind is ZAM, stored as None.
                lObjCbo.Items.Add(New CListItem(eRodzajDok.None, "ZAM"))
                Select Case lSelectedRodzaj
                    Case eRodzajDok.None
                        lObjCbo.SelectedIndex = 0
                End Select
            Case eTyp.Przychod
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_PZ, "PZ"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_ZW_WZ, "ZW do WZ"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_ZW_RW, "ZW do RW"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_MM_PL, "MM+"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_PR_PL, "PR+"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.P_BO, "BO+"))
                Select Case lSelectedRodzaj
                    Case eRodzajDok.P_PZ
                        lObjCbo.SelectedIndex = 0
                    Case eRodzajDok.P_ZW_WZ
                        lObjCbo.SelectedIndex = 1
                    Case eRodzajDok.P_ZW_RW
                        lObjCbo.SelectedIndex = 2
                    Case eRodzajDok.P_MM_PL
                        lObjCbo.SelectedIndex = 3
                    Case eRodzajDok.P_PR_PL
                        lObjCbo.SelectedIndex = 4
                    Case eRodzajDok.P_BO
                        lObjCbo.SelectedIndex = 5
                End Select
            Case eTyp.Rozchod
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_WZ, "WZ"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_RW, "RW"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_MM_MI, "MM-"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_PR_MI, "PR-"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_PS, "PS"))
                lObjCbo.Items.Add(New CListItem(eRodzajDok.R_BO, "BO-"))
                Select Case lSelectedRodzaj
                    Case eRodzajDok.R_WZ
                        lObjCbo.SelectedIndex = 0
                    Case eRodzajDok.R_RW
                        lObjCbo.SelectedIndex = 1
                    Case eRodzajDok.R_MM_MI
                        lObjCbo.SelectedIndex = 2
                    Case eRodzajDok.R_PR_MI
                        lObjCbo.SelectedIndex = 3
                    Case eRodzajDok.R_PS
                        lObjCbo.SelectedIndex = 4
                    Case eRodzajDok.R_BO
                        lObjCbo.SelectedIndex = 5
                End Select
        End Select
    End Sub
#End Region

#Region " Pola obliczeniowe "
    ''' <summary>
    ''' The default of Wewnetrzny is assigned first, so any value outside the listed cases also
    ''' yields Wewnetrzny. Only PZ, ZW do WZ and WZ count as Zewnetrzny.
    ''' </summary>
    Friend ReadOnly Property Rodzaj As torlerel.CRodzajDokumentuMagazynowego.eRodzaj
        Get
            Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Wewnetrzny
            Select Case RodzajDok
                Case eRodzajDok.P_PZ, eRodzajDok.P_ZW_WZ, eRodzajDok.R_WZ
                    Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Zewnetrzny
                Case eRodzajDok.None, eRodzajDok.P_ZW_RW,
                         eRodzajDok.P_MM_PL, eRodzajDok.P_PR_PL, eRodzajDok.P_BO,
                         eRodzajDok.R_RW, eRodzajDok.R_MM_MI, eRodzajDok.R_PR_MI, eRodzajDok.R_PS, eRodzajDok.R_BO
                    Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Wewnetrzny
            End Select
        End Get
    End Property
#End Region

#Region " Properties "
    Friend Property RodzajDok() As eRodzajDok
        Get
            RodzajDok = mvarRodzajDok
        End Get
        Set(ByVal Value As eRodzajDok)
            mvarRodzajDok = Value
        End Set
    End Property
#End Region

    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property

    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(ByVal Value As CRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property

    ''' <summary>
    ''' The grouping matches the P_/R_ split of eRodzajDok; for example, RodzajDok R_PS (16) gives
    ''' Rozchod (-1), which becomes the IdTypu saved with the row.
    ''' </summary>
    Friend ReadOnly Property Typ() As eTyp
        Get
            Typ = eTyp.None
            Select Case RodzajDok
                Case eRodzajDok.P_PZ, eRodzajDok.P_ZW_WZ, eRodzajDok.P_ZW_RW, eRodzajDok.P_MM_PL,
                     eRodzajDok.P_PR_PL, eRodzajDok.P_BO
                    Typ = eTyp.Przychod
                Case eRodzajDok.R_WZ, eRodzajDok.R_RW, eRodzajDok.R_MM_MI,
                     eRodzajDok.R_PR_MI, eRodzajDok.R_PS, eRodzajDok.R_BO
                    Typ = eTyp.Rozchod
                Case eRodzajDok.None
                    Typ = eTyp.None
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Yes for both halves of a transfer, MM+ and MM-, and No for every other kind.
    ''' </summary>
    Friend ReadOnly Property DokumentMM() As CApp.YesNo
        Get
            If RodzajDok = eRodzajDok.P_MM_PL Or RodzajDok = eRodzajDok.R_MM_MI Then
                Return CApp.YesNo.Yes
            Else
                Return CApp.YesNo.No
            End If
        End Get
    End Property

    ''' <summary>
    ''' No for MM±, PR±, PS and BO+. Every other kind, including BO- (R_BO) and None, returns Yes.
    ''' </summary>
    Friend ReadOnly Property Kontrahent() As CApp.YesNo
        Get
            If RodzajDok = eRodzajDok.P_MM_PL Or RodzajDok = eRodzajDok.R_MM_MI Or
               RodzajDok = eRodzajDok.P_PR_PL Or RodzajDok = eRodzajDok.R_PR_MI Or
               RodzajDok = eRodzajDok.R_PS Or
               RodzajDok = eRodzajDok.P_BO Then
                Return CApp.YesNo.No
            Else
                Return CApp.YesNo.Yes
            End If
        End Get
    End Property

    Friend Property VatOd() As CApp.eVatOd
        Get
            VatOd = mvarVatOd
        End Get
        Set(ByVal Value As CApp.eVatOd)
            mvarVatOd = Value
        End Set
    End Property

    Friend Property NrKontaMatTow() As String
        Get
            NrKontaMatTow = mvarNrKontaMatTow
        End Get
        Set(ByVal Value As String)
            mvarNrKontaMatTow = Value
        End Set
    End Property

    Friend Property NrKontaPrzeciw() As String
        Get
            NrKontaPrzeciw = mvarNrKontaPrzeciw
        End Get
        Set(ByVal Value As String)
            mvarNrKontaPrzeciw = Value
        End Set
    End Property

    Friend Property RodzajKontaMatTow() As eRodzajKontaMatTow
        Get
            RodzajKontaMatTow = mvarRodzajKontaMatTow
        End Get
        Set(ByVal Value As eRodzajKontaMatTow)
            mvarRodzajKontaMatTow = Value
        End Set
    End Property

    Friend Property RodzajKontaPrzeciw() As eRodzajKontaPrzeciw
        Get
            RodzajKontaPrzeciw = mvarRodzajKontaPrzeciw
        End Get
        Set(ByVal Value As eRodzajKontaPrzeciw)
            mvarRodzajKontaPrzeciw = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the class's default property: it builds a WHERE clause on the given field name, with
    ''' single quotes in account numbers doubled. It returns an empty string for KontoMagazynu, or
    ''' for KontoLista with no numbers. KontoWskazane always yields an equality test, even against
    ''' an empty number.
    ''' </summary>
    Default Friend ReadOnly Property SqlWhereKontaPrzeciw(ByVal lStrFieldName As String) As String
        Get
            SqlWhereKontaPrzeciw = ""
            Dim lObjKonta() As String = Nothing
            Dim lInt32Idx As Int32 = 0
            Select Case RodzajKontaPrzeciw
                Case eRodzajKontaPrzeciw.KontoWskazane
                    SqlWhereKontaPrzeciw = " WHERE " & lStrFieldName & " = '" & Replace(NrKontaPrzeciw, "'", "''") & "'"
                Case eRodzajKontaPrzeciw.KontoLista
                    If NrKontaPrzeciw <> "" Then
                        SqlWhereKontaPrzeciw = " WHERE "
                        ' Each upper-case X becomes the LIKE wildcard % before the list is split
                        ' on semicolons; a lower-case x stays literal.
                        lObjKonta = Split(NrKontaPrzeciw.Replace("X", "%"), ";")
                        For lInt32Idx = lObjKonta.GetLowerBound(0) To lObjKonta.GetUpperBound(0)
                            ' The IIf checks whether any condition has been appended yet, so only
                            ' later parts get " OR ". For field Konto and list "30X; 31", the
                            ' result is " WHERE (Konto LIKE '30%') OR (Konto LIKE '31')".
                            SqlWhereKontaPrzeciw &= IIf(SqlWhereKontaPrzeciw = " WHERE ", "", " OR ") & "(" &
                                                    lStrFieldName & " LIKE '" & Replace(Trim(lObjKonta(lInt32Idx)), "'", "''") & "')"
                        Next
                    End If
            End Select
        End Get
    End Property

    ''' <summary>
    ''' CreateDefaultValues also uses this name to check whether the table already holds rows.
    ''' </summary>
    Protected Overrides Function TableName() As String
        TableName = "tbRodzajeDokumentowMagazynowych"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rodzaj dokumentu magazynowego"
    End Function

    ''' <summary>
    ''' The columns follow the base class's own fields. Each one added here has a matching @
    ''' parameter in SetSqlParams, and all except IdTypu are read back in FillObjectFromDb.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UniId")
        lTbFields.Add("Symbol")
        lTbFields.Add("IdRejestruDokumentow")
        lTbFields.Add("VatOd")
        lTbFields.Add("IdTypu")
        lTbFields.Add("RodzajDok")
        lTbFields.Add("NrKontaMatTow")
        lTbFields.Add("NrKontaPrzeciw")
        lTbFields.Add("RodzajKontaMatTow")
        lTbFields.Add("RodzajKontaPrzeciw")
    End Sub

    ''' <summary>
    ''' Values are added only for insert and update; any other command type gets just what the base
    ''' class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
                ' A kind with no register is saved with a NULL IdRejestruDokumentow, which
                ' FillObjectFromDb turns back into Nothing.
                If Not IsNothing(mvarRejestrDokumentow) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruDokumentow", mvarRejestrDokumentow.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruDokumentow", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@VatOd", VatOd))
                ' IdTypu is computed from RodzajDok at save time through the Typ property, so it
                ' follows whatever kind is set when Save runs.
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypu", Typ))
                lObjCmd.Parameters.Add(New SqlParameter("@RodzajDok", RodzajDok))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKontaMatTow", mvarNrKontaMatTow))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKontaPrzeciw", mvarNrKontaPrzeciw))
                lObjCmd.Parameters.Add(New SqlParameter("@RodzajKontaMatTow", mvarRodzajKontaMatTow))
                lObjCmd.Parameters.Add(New SqlParameter("@RodzajKontaPrzeciw", mvarRodzajKontaPrzeciw))
        End Select
    End Sub

    ''' <summary>
    ''' Values are assigned by implicit conversion, so Symbol, VatOd, RodzajDok and the four account
    ''' columns must not be NULL; a DBNull there cannot be converted to these types.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        UniId = lObjRow("UniId")
        mvarSymbol = lObjRow("Symbol")
        ' A non-null register id builds a fresh CRejestrDokumentow on this object's Db and fills
        ' it by that id, so the register is not shared with other loaded kinds.
        If Not IsDBNull(lObjRow("IdRejestruDokumentow")) Then
            mvarRejestrDokumentow = New CRejestrDokumentow(Db)
            mvarRejestrDokumentow.Fill(lObjRow("IdRejestruDokumentow"))
        Else
            mvarRejestrDokumentow = Nothing
        End If
        mvarVatOd = lObjRow("VatOd")
        mvarRodzajDok = lObjRow("RodzajDok")
        mvarNrKontaMatTow = lObjRow("NrKontaMatTow")
        mvarNrKontaPrzeciw = lObjRow("NrKontaPrzeciw")
        mvarRodzajKontaMatTow = lObjRow("RodzajKontaMatTow")
        mvarRodzajKontaPrzeciw = lObjRow("RodzajKontaPrzeciw")
    End Sub

    ''' <summary>
    ''' Only inserts change anything. A new UniId comes from GetNewMaxId over the UniId column,
    ''' except when Tag is "IMPORT_FROM_LAST_YEAR"; in that case the UniId already set on the object
    ''' is kept.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If BeforeUpdate.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then UniId = GetNewMaxId("UniId", "")
            ' Deletes get the new CRet unchanged, with no checks here.
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        End Select
    End Function

    ''' <summary>
    ''' Runs only when SELECT TOP 1 returns no row; on a non-empty table it returns a new CRet and
    ''' creates nothing.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lTbDefaults As New Collection, lAr() As String = Nothing
        Dim lObjRodzajuDok As CRodzajDokumentuMagazynowego = Nothing
        Dim lDtb As DataTable = Nothing
        CreateDefaultValues = New CRet
        lDtb = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())
        If lDtb.Rows.Count = 0 Then
            ' Each entry is symbol;name;sort;kind, split on semicolons. Concatenating the enum
            ' writes its number, so this entry carries RodzajDok 12, R_WZ.
            lTbDefaults.Add(PVToStrArray("WZ;Wydanie na zewnątrz;1;" & eRodzajDok.R_WZ, ";"))
            lTbDefaults.Add(PVToStrArray("PZ;Przyjęcie z zewnątrz;2;" & eRodzajDok.P_PZ, ";"))
            lTbDefaults.Add(PVToStrArray("PR+;Protokół różnic (+);3;" & eRodzajDok.P_PR_PL, ";"))
            lTbDefaults.Add(PVToStrArray("PR-;Protokół różnic (-);4;" & eRodzajDok.R_PR_MI, ";"))
            ' Sort values repeat: 5 appears for both returns and 12 for both BO kinds, and no
            ' entry uses 10.
            lTbDefaults.Add(PVToStrArray("ZWWZ;Zwrot;5;" & eRodzajDok.P_ZW_WZ, ";"))
            lTbDefaults.Add(PVToStrArray("ZWRW;Zwrot wewnętrzny;5;" & eRodzajDok.P_ZW_RW, ";"))
            lTbDefaults.Add(PVToStrArray("RW;Rozchód wewnętrzny;6;" & eRodzajDok.R_RW, ";"))
            lTbDefaults.Add(PVToStrArray("MM-;Przesunięcie magazynowe (-);7;" & eRodzajDok.R_MM_MI, ";"))
            lTbDefaults.Add(PVToStrArray("MM+;Przesunięcie magazynowe (+);8;" & eRodzajDok.P_MM_PL, ";"))
            lTbDefaults.Add(PVToStrArray("PS;Protokół strat;9;" & eRodzajDok.R_PS, ";"))
            lTbDefaults.Add(PVToStrArray("ZAM;Zamówienie;11;" & eRodzajDok.None, ";"))
            lTbDefaults.Add(PVToStrArray("BO+;BO+;12;" & eRodzajDok.P_BO, ";"))
            lTbDefaults.Add(PVToStrArray("BO-;BO-;12;" & eRodzajDok.R_BO, ";"))
            ' Each collection item is the string array built by PVToStrArray, taken in the order
            ' it was added.
            For Each lAr In lTbDefaults
                ' Each kind is built on the lObjDb passed in, not on this object's own Db.
                lObjRodzajuDok = New CRodzajDokumentuMagazynowego(lObjDb)
                lObjRodzajuDok.Symbol = lAr(0)
                lObjRodzajuDok.Nazwa = lAr(1)
                ' The sort and kind parts are strings and are converted implicitly, as in "1"
                ' becoming 1 and "12" becoming R_WZ.
                lObjRodzajuDok.Sort = lAr(2)
                lObjRodzajuDok.RodzajDok = lAr(3)
                ' Each Save overwrites the result, so only the outcome of the last one, BO-, is
                ' returned even if an earlier Save failed.
                CreateDefaultValues = lObjRodzajuDok.Save
            Next
        End If
        lObjRodzajuDok = Nothing
        lDtb = Nothing
    End Function

End Class
