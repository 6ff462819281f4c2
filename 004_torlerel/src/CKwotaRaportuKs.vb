' Computes one report amount from the ledger entries of an account and stores its configuration in
' tbKwotyRaportowKs, adding the TypKwoty column to the base fields. Oblicz picks a path by
' TypKwoty. Balance types query one account-number prefix, sum types add the balances of
' dictionary items or sub-accounts, and turnover types return one raw side. Every query sums
' KwotaWn and KwotaMa from tbZapisy joined to tbDokumenty, limited to the RokMiesiac range and,
' where the parent position asks for it, to included or excluded registers. The query methods cast
' Parent to CPozycjaRaportuKs, so a parent of that type must be set before Oblicz runs.
Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Public Class CKwotaRaportuKs
    Inherits CBaseKwotaRaportu

    ''' <summary>
    ''' The implicit values 0 to 11 are saved in the TypKwoty column and reused as the item ids in
    ''' FillCboTypKwoty. Reordering or inserting members would change the meaning of stored rows and
    ''' the combo selection.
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

    Private mvarTypKwoty As eTypKwoty = eTypKwoty.Saldo

    ''' <summary>
    ''' Creates an empty CKonto so Konto is never Nothing. Every other constructor chains here
    ''' first.
    ''' </summary>
    Friend Sub New()
        mvarKonto = New CKonto()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is set before Fill. FillObjectFromDb builds a new parent only when none is set, so
    ''' the given one is kept. Ids of zero or less skip loading.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbKwotyRaportowKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("TypKwoty")
    End Sub

    ''' <summary>
    ''' When no parent is set, one is built from the row's IdPozycji on the same Db. The account is
    ''' always rebuilt from NrKontaValue, replacing the empty one from the constructor.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        'ustaw kolekcje z bazy
        If IsNothing(Parent) Then
            Parent = New CPozycjaRaportuKs(Db)
            Parent.Fill(CType(lObjRow.Item("IdPozycji"), Integer))
        End If

        'uzupelnienie daties i kont
        If True Then
            mvarKonto = New CKonto(Db)
            CType(mvarKonto, CKonto).FillNrKontaValue(Db, CType(lObjRow.Item("NrKontaValue"), String))
        End If

        'uzupelnienie danych
        mvarTypKwoty = CInt(lObjRow.Item("TypKwoty"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@TypKwoty", mvarTypKwoty))
        End Select
    End Sub

    ''' <summary>
    ''' The five balance types all go through GetSaldoKonta, which uses TypKwoty again to pick the
    ''' side. On any exception the amount stays 0, and the returned CRet is False with an extra
    ''' warning naming the account.
    ''' </summary>
    Public Overrides Function Oblicz(ByVal lObjOkresOdDo As COkresOdDo) As CRet
        Dim lObjRet As New CRet()
        Dim lDecKwota As Decimal = 0

        Try
            'info o aktualnie liczonej pozycji
            CType(Parent, CBasePozycjaRaportu).OnStatus(0, CType(Parent, CBasePozycjaRaportu).Nazwa & ", konto: " & Konto.NrKonta)

            Select Case TypKwoty
                Case eTypKwoty.Saldo, eTypKwoty.SaldoWn, eTypKwoty.SaldoMa, eTypKwoty.SaldoWymuszoneWn, eTypKwoty.SaldoWymuszoneMa
                    lDecKwota = GetSaldoKonta(Konto, lObjOkresOdDo)
                Case eTypKwoty.SumaSald, eTypKwoty.SumaSaldWn, eTypKwoty.SumaSaldMa, eTypKwoty.SumaSaldWymuszonychWn, eTypKwoty.SumaSaldWymuszonychMa
                    lDecKwota = GetSumaSaldKonta(Konto, lObjOkresOdDo)
                Case eTypKwoty.ObrotyWnKonta
                    lDecKwota = GetObrotyKonta(Konto, CApp.WnMa.Wn, lObjOkresOdDo)
                Case eTypKwoty.ObrotyMaKonta
                    lDecKwota = GetObrotyKonta(Konto, CApp.WnMa.Ma, lObjOkresOdDo)
            End Select
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
            lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie można obliczyć kwoty dla konta: " & Konto.NrKonta))
        End Try

        ' SetKwota runs even after a failure, so a failed calculation overwrites any earlier
        ' amount with 0.
        SetKwota(lDecKwota)

        Return lObjRet
    End Function

    ''' <summary>
    ''' Ids 0 to 6 are always offered. The sum types 7 to 11 appear only for a non-analytic account
    ''' that has a positive Id. If lSelected refers to an item that was not added, this method does
    ''' not set SelectedIndex.
    ''' </summary>
    Friend Sub FillCboTypKwoty(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eTypKwoty = eTypKwoty.Saldo)
        Dim iItem As Integer = 0

        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Saldo"))
        lObjCbo.Items.Add(New CListItem(1, "Saldo WN"))
        lObjCbo.Items.Add(New CListItem(2, "Saldo MA"))
        lObjCbo.Items.Add(New CListItem(3, "Saldo WN (Wn - Ma)"))
        lObjCbo.Items.Add(New CListItem(4, "Saldo MA (Ma - Wn)"))
        lObjCbo.Items.Add(New CListItem(5, "Obroty WN"))
        lObjCbo.Items.Add(New CListItem(6, "Obroty MA"))
        If Konto.Analityczne = False And Konto.Id > 0 Then
            lObjCbo.Items.Add(New CListItem(7, "Suma sald"))
            lObjCbo.Items.Add(New CListItem(8, "Suma sald WN"))
            lObjCbo.Items.Add(New CListItem(9, "Suma sald MA"))
            lObjCbo.Items.Add(New CListItem(10, "Suma sald WN (Wn - Ma)"))
            lObjCbo.Items.Add(New CListItem(11, "Suma sald MA (Ma - Wn)"))
        End If

        For Each lObjItem As CListItem In lObjCbo.Items
            If lObjItem.Id = lSelected Then
                lObjCbo.SelectedIndex = iItem
            End If
            iItem += 1
        Next
    End Sub

    ''' <summary>
    ''' The labels must match those used in FillCboTypKwoty so that the combo and the report show
    ''' the same wording.
    ''' </summary>
    Friend Function TypKwotyAsString() As String
        Dim lStrOut As String = ""
        Select Case TypKwoty
            Case eTypKwoty.Saldo
                lStrOut = "Saldo"
            Case eTypKwoty.SaldoWn
                lStrOut = "Saldo WN"
            Case eTypKwoty.SaldoMa
                lStrOut = "Saldo MA"
            Case eTypKwoty.SaldoWymuszoneWn
                lStrOut = "Saldo WN (Wn - Ma)"
            Case eTypKwoty.SaldoWymuszoneMa
                lStrOut = "Saldo MA (Ma - Wn)"
            Case eTypKwoty.ObrotyWnKonta
                lStrOut = "Obroty WN"
            Case eTypKwoty.ObrotyMaKonta
                lStrOut = "Obroty MA"
            Case eTypKwoty.SumaSald
                lStrOut = "Suma sald"
            Case eTypKwoty.SumaSaldWn
                lStrOut = "Suma sald WN"
            Case eTypKwoty.SumaSaldMa
                lStrOut = "Suma sald MA"
            Case eTypKwoty.SumaSaldWymuszonychWn
                lStrOut = "Suma sald WN (Wn - Ma)"
            Case eTypKwoty.SumaSaldWymuszonychMa
                lStrOut = "Suma sald MA (Ma - Wn)"
        End Select
        Return lStrOut
    End Function

    ''' <summary>
    ''' A dictionary account sums a balance for each dictionary row's NrKontaValue. Otherwise each
    ''' sub-account's balance is summed. Every item runs its own query and is reduced to a side
    ''' before adding, and with no items the result is 0.
    ''' </summary>
    Private Function GetSumaSaldKonta(ByVal lObjKonto As CKonto, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0
        Dim lTbSlownika As DataTable
        Dim lRow As DataRow
        Dim lObjSubKonto As CKonto

        'pozycje slownika konta analitycznego
        If lObjKonto.Slownikowe Then
            lTbSlownika = lObjKonto.GetPozycjeSlownikaAsKonta()
            For Each lRow In lTbSlownika.Rows
                lDecKwota += GetSaldoKontaByNrKontaValue(CType(lRow.Item("NrKontaValue"), String), lObjOkresOdDo)
            Next
        Else
            'subkonta analityczne
            For Each lObjSubKonto In lObjKonto.SubKonta
                lDecKwota += GetSaldoKonta(lObjSubKonto, lObjOkresOdDo)
            Next
        End If

        Return lDecKwota
    End Function

    ''' <summary>
    ''' ISNULL turns an empty aggregate into 0. An aggregate without GROUP BY returns one row, so
    ''' the Rows.Count = 1 check below normally holds.
    ''' </summary>
    Private Function GetSaldoKontaByNrKontaValue(ByVal lStrNrKontaValue As String, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0
        'sprawdzic, czy saldo jest na kontach syntetycznych?
        Dim lTbZapisy As DataTable
        Dim lObjRow As DataRow
        Dim lObjSqlCmd As New CSqlCommand()

        lObjSqlCmd.Command = "SELECT ISNULL(SUM(tbZapisy.KwotaWn),0) AS KwotaWn, ISNULL(SUM(tbZapisy.KwotaMa),0) AS KwotaMa"
        lObjSqlCmd.From = "FROM tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
        lObjSqlCmd.GroupBy = ""
        'ta metoda obsluguje tez konta syntetyczne i analityczne, ale nie slownikowe
        lObjSqlCmd.WhereItems.Add("LEFT(tbZapisy.NrKontaValue, " & Len(lStrNrKontaValue) & ") = '" & Replace(lStrNrKontaValue, "'", "''") & "'")
        'okresy
        lObjSqlCmd.WhereItems.Add("tbZapisy.RokMiesiac >= " & lObjOkresOdDo.OkresOd.RokMiesiac)
        ' LEFT(...) = value matches every entry whose NrKontaValue starts with the given value, so
        ' a parent account also picks up entries of its sub-accounts. Quotes are doubled for the
        ' SQL literal, and both RokMiesiac bounds are inclusive.
        lObjSqlCmd.WhereItems.Add("tbZapisy.RokMiesiac <= " & lObjOkresOdDo.OkresDo.RokMiesiac)
        'uwzglednienie filtrowania po rejestrach
        If CType(Parent, CPozycjaRaportuKs).SumRejestry And CType(Parent, CPozycjaRaportuKs).Rejestry.Count > 0 Then
            'uwzglednienie filtrowania po rejestrach
            Select Case CType(Parent, CPozycjaRaportuKs).SumRejestry
                ' Include limits documents to the listed registers with IN, and Exclude drops them
                ' with NOT IN. Any other SumRejestry value adds no register condition.
                Case CBasePozycjaRaportu.eSumRejestry.Include
                    lObjSqlCmd.WhereItems.Add(CType(CType(Parent, CPozycjaRaportuKs).Rejestry, CRejestryPozycjiRaportuKs).GetListForWhere("tbDokumenty.IdRejestru", "IN"))
                Case CBasePozycjaRaportu.eSumRejestry.Exclude
                    lObjSqlCmd.WhereItems.Add(CType(CType(Parent, CPozycjaRaportuKs).Rejestry, CRejestryPozycjiRaportuKs).GetListForWhere("tbDokumenty.IdRejestru", "NOT IN"))
            End Select
        End If
        ' The query runs on the application-wide ObjApp.Db rather than on this object's Db.
        lTbZapisy = ObjApp.Db.GetDataTable(lObjSqlCmd)
        If lTbZapisy.Rows.Count = 1 Then
            lObjRow = lTbZapisy.Rows(0)
            Dim lObjWnMa As New CWnMa(CDec(lObjRow.Item("KwotaWn")), CDec(lObjRow.Item("KwotaMa")))
            Dim lObjSaldo As CWnMa
            ' Each Suma type takes the same branch as its single-account counterpart, so summed
            ' totals are per-item values of the same kind. The two turnover types match no case
            ' here and would give 0, but Oblicz never routes them to this method.
            Select Case TypKwoty
                Case eTypKwoty.Saldo, eTypKwoty.SumaSald
                    lObjSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaWn + lObjSaldo.KwotaMa
                Case eTypKwoty.SaldoWn, eTypKwoty.SumaSaldWn
                    lObjSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaWn
                Case eTypKwoty.SaldoMa, eTypKwoty.SumaSaldMa
                    lObjSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Default)
                    lDecKwota = lObjSaldo.KwotaMa
                Case eTypKwoty.SaldoWymuszoneWn, eTypKwoty.SumaSaldWymuszonychWn
                    lObjSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Wn)
                    lDecKwota = lObjSaldo.KwotaWn
                Case eTypKwoty.SaldoWymuszoneMa, eTypKwoty.SumaSaldWymuszonychMa
                    lObjSaldo = lObjWnMa.Saldo(CWnMa.eStrona.Ma)
                    lDecKwota = lObjSaldo.KwotaMa
            End Select
        End If

        Return lDecKwota
    End Function

    Private Function GetSaldoKonta(ByVal lObjKonto As CKonto, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0
        'sprawdzic, czy saldo jest na kontach syntetycznych?
        lDecKwota = GetSaldoKontaByNrKontaValue(lObjKonto.NrKontaValue, lObjOkresOdDo)
        Return lDecKwota
    End Function

    ''' <summary>
    ''' Uses the same filters as the balance query but returns the selected side's raw total, with
    ''' no Saldo reduction.
    ''' </summary>
    Private Function GetObrotyKonta(ByVal lObjKonto As CKonto, ByVal lStrona As CApp.WnMa, ByVal lObjOkresOdDo As COkresOdDo) As Decimal
        Dim lDecKwota As Decimal = 0
        Dim lTbZapisy As DataTable
        Dim lObjRow As DataRow
        Dim lObjSqlCmd As New CSqlCommand()
        Dim lObjWnMa As CWnMa

        lObjSqlCmd.Command = "SELECT ISNULL(SUM(tbZapisy.KwotaWn),0) AS KwotaWn, ISNULL(SUM(tbZapisy.KwotaMa),0) AS KwotaMa"
        lObjSqlCmd.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
        lObjSqlCmd.GroupBy = ""
        lObjSqlCmd.WhereItems.Add("LEFT(tbZapisy.NrKontaValue, " & Len(lObjKonto.NrKontaValue) & ") = '" & Replace(lObjKonto.NrKontaValue, "'", "''") & "'")
        lObjSqlCmd.WhereItems.Add("tbZapisy.RokMiesiac >= " & lObjOkresOdDo.OkresOd.RokMiesiac)
        lObjSqlCmd.WhereItems.Add("tbZapisy.RokMiesiac <= " & lObjOkresOdDo.OkresDo.RokMiesiac)
        'uwzglednienie filtrowania po rejestrach
        If CType(Parent, CPozycjaRaportuKs).SumRejestry And CType(Parent, CPozycjaRaportuKs).Rejestry.Count > 0 Then
            'uwzglednienie filtrowania po rejestrach
            Select Case CType(Parent, CPozycjaRaportuKs).SumRejestry
                Case CBasePozycjaRaportu.eSumRejestry.Include
                    lObjSqlCmd.WhereItems.Add(CType(CType(Parent, CPozycjaRaportuKs).Rejestry, CRejestryPozycjiRaportuKs).GetListForWhere("tbDokumenty.IdRejestru", "IN"))
                Case CBasePozycjaRaportu.eSumRejestry.Exclude
                    lObjSqlCmd.WhereItems.Add(CType(CType(Parent, CPozycjaRaportuKs).Rejestry, CRejestryPozycjiRaportuKs).GetListForWhere("tbDokumenty.IdRejestru", "NOT IN"))
            End Select
        End If

        lTbZapisy = MdlMain.ObjApp.Db.GetDataTable(lObjSqlCmd)
        If lTbZapisy.Rows.Count = 1 Then
            lObjRow = lTbZapisy.Rows(0)
            lObjWnMa = New CWnMa(CDec(lObjRow.Item("KwotaWn")), CDec(lObjRow.Item("KwotaMa")))
            Select Case lStrona
                Case CApp.WnMa.Wn
                    lDecKwota = lObjWnMa.KwotaWn
                Case CApp.WnMa.Ma
                    lDecKwota = lObjWnMa.KwotaMa
            End Select
        End If

        Return lDecKwota
    End Function

    Friend Property TypKwoty() As eTypKwoty
        Get
            Return mvarTypKwoty
        End Get
        Set(ByVal Value As eTypKwoty)
            mvarTypKwoty = Value
        End Set
    End Property

End Class
