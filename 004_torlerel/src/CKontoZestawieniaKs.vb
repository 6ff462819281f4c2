''' <summary>
''' Links one account to a parent statement position and computes an amount for it from ledger
''' entries in tbZapisy over a period range. It is stored through the CBaseDbObject field and
''' parameter overrides. Oblicz uses TypKwoty to choose a query helper, stores the raw result, and
''' Kwota returns that result scaled by Mnoznik. Konto and Parent must be set before calculating or
''' saving, because both are dereferenced there. FillCboTypKwoty and TypKwotyAsString give the same
''' labels for the amount types.
''' </summary>
Public Class CKontoZestawieniaKs
    Inherits CBaseDbObject

    ''' <summary>
    ''' The other constructors chain here first and then set Db or Parent, or load a row.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region "Konstruktory"
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An Id of 0 or less skips Fill, leaving the defaults: Saldo type, amount 0, multiplier 1.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill, so the parent is already attached while the row loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
#End Region 'Konstruktory

#Region "Proprietes privees"
    ''' <summary>
    ''' Oblicz, FillCboTypKwoty and insert/update all read members of this account, so it must be
    ''' assigned before any of them runs.
    ''' </summary>
    Private mvarKonto As CKonto
    Private mvarTypKwoty As eTypKwoty = eTypKwoty.Saldo
    ''' <summary>
    ''' Raw computed amount before the multiplier; Oblicz overwrites it.
    ''' </summary>
    Private mvarKwota As Decimal = 0
    ''' <summary>
    ''' Starts at 1, so Kwota equals the raw amount until it is changed; a value of -1 flips the
    ''' sign.
    ''' </summary>
    Private mvarMnoznik As Decimal = 1

#Region "Nested type: eTypKwoty"

    ''' <summary>
    ''' The TypKwoty column is read back with CType, so stored rows hold the numeric values.
    ''' Reordering or inserting members would change the meaning of existing rows.
    ''' </summary>
    Public Enum eTypKwoty
        Saldo
        SaldoWn
        SaldoMa
        SaldoWymuszoneWn
        SaldoWymuszoneMa
        ObrotyWnKonta
        ObrotyMaKonta
        SumaSald
        SumaSaldWn
        SumaSaldMa
        SumaSaldWymuszonychWn
        SumaSaldWymuszonychMa
    End Enum

#End Region

#End Region

#Region "Proprietes CBaseDbObject"
    Protected Overrides Function TableName() As String
        Return "tbKontaZestawienKs"
    End Function

    ''' <summary>
    ''' IdPozycji and NrKontaValue get their values in SetSqlParams from Parent and Konto.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("Mnoznik")
        lTbFields.Add("Kwota")
        lTbFields.Add("IdPozycji")
        lTbFields.Add("TypKwoty")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarMnoznik = lObjRow("Mnoznik")
        mvarKwota = lObjRow("Kwota")
        mvarTypKwoty = CType(lObjRow("TypKwoty"), eTypKwoty)
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update. Parent.Id supplies IdPozycji, so saving
    ''' with no Parent fails.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycji", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", Me.mvarKonto.NrKontaValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Mnoznik", Me.mvarMnoznik))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Kwota", Me.mvarKwota))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypKwoty", Me.mvarTypKwoty))
        End Select
    End Sub
#End Region 'Proprietes CBaseDbObject

#Region "Methodes privees"

    Protected Sub SetKwota(ByVal lDecKwota As Decimal)
        mvarKwota = lDecKwota
    End Sub

    ''' <summary>
    ''' Any exception, including a failed cast of Parent to CPozycjaZestawieniaKs, is caught. The
    ''' method then returns a failed CRet holding the message and a warning item. Each branch
    ''' assigns lDecKwota only as its last step, so a failure leaves it at 0.
    ''' </summary>
    Friend Function Oblicz(lObjOkresOdDo As COkresOdDo) As CRet
        Dim lDecKwota As Decimal = 0
        Dim lRet As New CRet

        Try

            CType(Me.Parent, CPozycjaZestawieniaKs).OnStatus(0, CType(Me.Parent, CPozycjaZestawieniaKs).Nazwa & ", konto: " & Konto.NrKonta)

            ' All the saldo types share one path: the helper reads TypKwoty again to choose which
            ' side to return.
            Select Case TypKwoty
                Case eTypKwoty.Saldo, eTypKwoty.SaldoWn, eTypKwoty.SaldoMa, eTypKwoty.SaldoWymuszoneWn, eTypKwoty.SaldoWymuszoneMa
                    lDecKwota = GetSaldoKonta(Konto, lObjOkresOdDo)
                Case eTypKwoty.ObrotyWnKonta
                    lDecKwota = GetObrotyKonta(Konto, CApp.WnMa.Wn, lObjOkresOdDo)
                Case eTypKwoty.ObrotyMaKonta
                    lDecKwota = GetObrotyKonta(Konto, CApp.WnMa.Ma, lObjOkresOdDo)
                Case eTypKwoty.SumaSald, eTypKwoty.SumaSaldWn, eTypKwoty.SumaSaldMa, eTypKwoty.SumaSaldWymuszonychWn, eTypKwoty.SumaSaldWymuszonychMa
                    lDecKwota = GetSumaSaldKonta(Konto, lObjOkresOdDo)
            End Select

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
            lRet.InfoItems.Add(
                New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie można obliczyć kwoty dla konta: " & Konto.NrKonta))
        End Try

        ' Runs on success and on failure, so a failed calculation replaces any earlier amount with
        ' 0.
        SetKwota(lDecKwota)

        Return lRet
    End Function

#End Region 'Methodes privees

#Region "Proprietes publiques"
    Friend Property Konto() As CKonto
        Get
            Return Me.mvarKonto
        End Get
        Set(ByVal value As CKonto)
            Me.mvarKonto = value
        End Set
    End Property

    ''' <summary>
    ''' Computed on every read. For example, a raw amount of 1200.50 with multiplier -1 returns
    ''' -1200.50.
    ''' </summary>
    Friend ReadOnly Property Kwota() As Decimal
        Get
            Return Me.mvarKwota * Me.mvarMnoznik
        End Get
    End Property

    Friend Property Mnoznik() As Decimal
        Get
            Return Me.mvarMnoznik
        End Get
        Set(ByVal value As Decimal)
            Me.mvarMnoznik = value
        End Set
    End Property

    ''' <summary>
    ''' The Suma options appear only for a non-analytical account with a positive Id. If lSelected
    ''' is not in the list, this method selects no item.
    ''' </summary>
    Friend Sub FillCboTypKwoty(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eTypKwoty = eTypKwoty.Saldo)

        Dim lInt32Counter As Int32 = 0
        Dim lObjItem As CListItem
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eTypKwoty.Saldo, "Saldo"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.SaldoWn, "Saldo WN"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.SaldoMa, "Saldo MA"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.SaldoWymuszoneWn, "Saldo WN (Wn - Ma)"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.SaldoWymuszoneMa, "Saldo MA (Ma - Wn)"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.ObrotyWnKonta, "Obroty WN"))
        lObjCbo.Items.Add(New CListItem(eTypKwoty.ObrotyMaKonta, "Obroty MA"))

        If Not Konto.Analityczne And Konto.Id > 0 Then
            lObjCbo.Items.Add(New CListItem(eTypKwoty.SumaSald, "Suma sald"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.SumaSaldWn, "Suma sald WN"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.SumaSaldMa, "Suma sald MA"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.SumaSaldWymuszonychWn, "Suma sald WN (Wn - Ma)"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.SumaSaldWymuszonychMa, "Suma sald MA (Ma - Wn)"))
        End If

        ' The counter tracks each item's position, so the item whose Id matches lSelected gives
        ' the SelectedIndex to set.
        For Each lObjItem In lObjCbo.Items
            If lObjItem.Id = lSelected Then
                lObjCbo.SelectedIndex = lInt32Counter
            End If
            lInt32Counter = lInt32Counter + 1
        Next
    End Sub

    ''' <summary>
    ''' Returns the same labels FillCboTypKwoty shows; a value outside the enum gives an empty
    ''' string.
    ''' </summary>
    Friend Function TypKwotyAsString() As String
        Dim lStrText As String = ""
        Select Case TypKwoty
            Case eTypKwoty.Saldo
                lStrText = "Saldo"
            Case eTypKwoty.SaldoMa
                lStrText = "Saldo MA"
            Case eTypKwoty.SaldoWn
                lStrText = "Saldo WN"
            Case eTypKwoty.SaldoWymuszoneWn
                lStrText = "Saldo WN (Wn - Ma)"
            Case eTypKwoty.SaldoWymuszoneMa
                lStrText = "Saldo MA (Ma - Wn)"
            Case eTypKwoty.ObrotyWnKonta
                lStrText = "Obroty WN"
            Case eTypKwoty.ObrotyMaKonta
                lStrText = "Obroty MA"
            Case eTypKwoty.SumaSald
                lStrText = "Suma sald"
            Case eTypKwoty.SumaSaldMa
                lStrText = "Suma sald MA"
            Case eTypKwoty.SumaSaldWn
                lStrText = "Suma sald WN"
            Case eTypKwoty.SumaSaldWymuszonychWn
                lStrText = "Suma sald WN (Wn - Ma)"
            Case eTypKwoty.SumaSaldWymuszonychMa
                lStrText = "Suma sald MA (Ma - Wn)"
        End Select

        Return lStrText
    End Function 'TypKwotyAsString

    ''' <summary>
    ''' Dictionary accounts are summed over their entries' NrKontaValue, other accounts over
    ''' SubKonta. The side is chosen per account before adding, so each term follows TypKwoty. An
    ''' empty list returns 0.
    ''' </summary>
    Private Function GetSumaSaldKonta(ByVal lObjKonto As CKonto, ByVal lObjOkresOdDo As COkresOdDo) As Decimal

        Dim lDecKwota As Decimal = 0

        If lObjKonto.Slownikowe Then
            Dim lTblKontaSlownika As DataTable = lObjKonto.Slownik.GetPozycjeSlownikaAsKonta
            For Each lRowKonto As DataRow In lTblKontaSlownika.Rows
                lDecKwota = lDecKwota + GetSaldoKontaByNrKontaValue(lRowKonto("NrKontaValue"), lObjOkresOdDo)
            Next
        Else
            For Each lObjKontoSub As CKonto In lObjKonto.SubKonta
                lDecKwota = lDecKwota + GetSaldoKonta(lObjKontoSub, lObjOkresOdDo)
            Next
        End If

        Return lDecKwota
    End Function

    ''' <summary>
    ''' Matching is by prefix: with a value of "201", entries numbered "201" and "20101" both count.
    ''' Both period bounds are inclusive on RokMiesiac.
    ''' </summary>
    Private Function GetSaldoKontaByNrKontaValue(ByVal lStrNrKontaValue As String, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0

        Dim lCmd As New CSqlCommand

        lCmd.Command = "SELECT ISNULL(SUM(KwotaWn),0) AS KwotaWn, ISNULL(SUM(KwotaMa),0) AS KwotaMa"
        lCmd.From = "FROM tbZapisy"
        lCmd.GroupBy = ""
        ' Single quotes are doubled so the value stays one SQL string literal.
        lCmd.WhereItems.Add("LEFT(NrKontaValue, " & Len(lStrNrKontaValue) & ") = '" & Replace(lStrNrKontaValue, "'", "''") & "'")
        lCmd.WhereItems.Add("RokMiesiac >= " & lObjOkresOdDo.OkresOd.RokMiesiac)
        lCmd.WhereItems.Add("RokMiesiac <= " & lObjOkresOdDo.OkresDo.RokMiesiac)

        ' The aggregate has no grouping, so one row comes back; ISNULL turns an empty match into
        ' zeros instead of NULL.
        Dim lTbl As DataTable = ObjApp.Db.GetDataTable(lCmd)

        ' If the row count is not one, the method returns 0.
        If lTbl.Rows.Count = 1 Then
            Dim lRowObroty As DataRow = lTbl.Rows(0)
            Dim lObjObroty As New CWnMa(lRowObroty("KwotaWn"), lRowObroty("KwotaMa"))

            ' Saldo and SumaSald add both sides of the default saldo. The Wn and Ma types keep one
            ' side of it.
            Select Case TypKwoty
                Case eTypKwoty.Saldo, eTypKwoty.SumaSald
                    Dim lObjSaldo As CWnMa = lObjObroty.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaWn + lObjSaldo.KwotaMa
                Case eTypKwoty.SaldoWn, eTypKwoty.SumaSaldWn
                    Dim lObjSaldo As CWnMa = lObjObroty.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaWn
                Case eTypKwoty.SaldoMa, eTypKwoty.SumaSaldMa
                    Dim lObjSaldo As CWnMa = lObjObroty.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaMa
                ' The Wymuszone types pass an explicit side to Saldo, matching the "(Wn - Ma)" and
                ' "(Ma - Wn)" labels.
                Case eTypKwoty.SaldoWymuszoneWn, eTypKwoty.SumaSaldWymuszonychWn
                    Dim lObjSaldo As CWnMa = lObjObroty.Saldo(CWnMa.eStrona.Wn)
                    lDecKwota = lObjSaldo.KwotaWn
                Case eTypKwoty.SaldoWymuszoneMa, eTypKwoty.SumaSaldWymuszonychMa
                    Dim lObjSaldo As CWnMa = lObjObroty.Saldo(CWnMa.eStrona.Ma)
                    lDecKwota = lObjSaldo.KwotaMa
            End Select
        End If

        Return lDecKwota
    End Function

    ''' <summary>
    ''' Thin wrapper, so single-account and per-subaccount saldos share the same query and side
    ''' logic.
    ''' </summary>
    Private Function GetSaldoKonta(ByVal lObjKonto As CKonto, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0
        lDecKwota = GetSaldoKontaByNrKontaValue(lObjKonto.NrKontaValue, lObjOkresOdDo)
        Return lDecKwota
    End Function

    ''' <summary>
    ''' Uses the same prefix and period query as the saldo helper, but returns one side's raw
    ''' turnover sum without forming a saldo. A side other than Wn or Ma returns 0.
    ''' </summary>
    Private Function GetObrotyKonta(ByVal lObjKonto As CKonto, ByVal lStrona As CApp.WnMa, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0

        Dim lCmd As New CSqlCommand

        lCmd.Command = "SELECT ISNULL(SUM(KwotaWn),0) AS KwotaWn, ISNULL(SUM(KwotaMa),0) AS KwotaMa"
        lCmd.From = "FROM tbZapisy"
        lCmd.GroupBy = ""
        lCmd.WhereItems.Add("LEFT(NrKontaValue, " & Len(lObjKonto.NrKontaValue) & ") = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "'")
        lCmd.WhereItems.Add("RokMiesiac >= " & lObjOkresOdDo.OkresOd.RokMiesiac)
        lCmd.WhereItems.Add("RokMiesiac <= " & lObjOkresOdDo.OkresDo.RokMiesiac)

        Dim lTbl As DataTable = ObjApp.Db.GetDataTable(lCmd)

        If lTbl.Rows.Count = 1 Then
            Dim lRowObroty As DataRow = lTbl.Rows(0)
            Dim lObjObroty As New CWnMa(lRowObroty("KwotaWn"), lRowObroty("KwotaMa"))

            Select Case lStrona
                Case CApp.WnMa.Wn
                    lDecKwota = lObjObroty.KwotaWn
                Case CApp.WnMa.Ma
                    lDecKwota = lObjObroty.KwotaMa
            End Select
        End If

        Return lDecKwota

    End Function

    ''' <summary>
    ''' This value controls both the dispatch in Oblicz and the side chosen in the saldo query, so
    ''' set it before calling Oblicz.
    ''' </summary>
    Friend Property TypKwoty() As eTypKwoty
        Get
            Return Me.mvarTypKwoty
        End Get
        Set(ByVal value As eTypKwoty)
            Me.mvarTypKwoty = value
        End Set
    End Property
#End Region 'Proprietes publiques

End Class
