' Extends the report tree root with a period, a lazily filled Zalaczniki collection and a
' DataTable built per Zalacznik. ObliczRaport stores the period and then runs ObliczKwoty and
' ObliczFormuly. ObliczZalaczniki reads that stored period, so its month filter depends on the
' period set earlier. Zalaczniki are saved after the report on insert or update, and are cleared
' and saved before it on delete. Format sets sections and colors on the first two levels of
' Pozycje only.
Imports System.Data.SqlClient

Partial Public Class CRaportKs
    Inherits CPozycjaRaportuKs

    Private mvarOkresOdDo As New COkresOdDo
    Private mvarZalaczniki As CZalacznikiRaportuKs
    Private mvarDTPozycjeZalacznikow As DataTable

    ''' <summary>
    ''' Db is set again after the base constructor runs. The Zalaczniki collection is bound to this
    ''' report.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
        Db = lObjDb
        mvarZalaczniki = New CZalacznikiRaportuKs(Me)
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The collection is recreated after loading, so Zalaczniki belong to the loaded row.
        mvarZalaczniki = New CZalacznikiRaportuKs(Me)
    End Sub

    Protected Overrides Function BeforeUpdate(eSqlCommandType As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        lObjRet = MyBase.BeforeUpdate(eSqlCommandType)
        Select Case eSqlCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
            ' Zalaczniki are emptied and saved only when the base check succeeds. Their save
            ' result then becomes the returned result.
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    Zalaczniki.Clear()
                    lObjRet = Zalaczniki.Save
                End If
        End Select
        BeforeUpdate = lObjRet
    End Function

    Protected Overrides Function AfterUpdate(eSqlCommandType As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        lObjRet = MyBase.AfterUpdate(eSqlCommandType)
        Select Case eSqlCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    ' Saves only after a successful base step, and only when there are items to
                    ' write or deletions to apply. Parent is set to this report before saving.
                    If Zalaczniki.Count > 0 Or Zalaczniki.DeletedItems.Count > 0 Then
                        Zalaczniki.Parent = Me
                        lObjRet = Zalaczniki.Save
                    End If
                End If
        End Select
        AfterUpdate = lObjRet
    End Function

    Friend Property OkresOdDo() As COkresOdDo
        Get
            Return mvarOkresOdDo
        End Get
        Set(ByVal Value As COkresOdDo)
            mvarOkresOdDo = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the source subtree and appends the copy's direct children to this report, not the
    ''' copied root itself. Sort and position fields are then renumbered from the collection index.
    ''' The returned result is a new default CRet.
    ''' </summary>
    Friend Function AddPozycja(lObjSrcPozycja As CPozycjaRaportuKs) As CRet
        Dim lObjRet As New CRet
        Dim lObjDestPozycja As CPozycjaRaportuKs
        Dim lObjPozycja As CPozycjaRaportuKs

        lObjPozycja = lObjSrcPozycja.GetCopy
        For Each lObjDestPozycja In lObjPozycja.Pozycje
            Pozycje.Add(lObjDestPozycja)
        Next
        SetSortAndPozFieldsFromIndex()
        Return lObjRet
    End Function

    Public Function Format(lFormatTools As CRaportKsFormatTools) As CRet
        Dim lObjRet As New CRet
        Dim lObjPozycja As CBasePozycjaRaportu
        Dim lObjSubPozycja As CBasePozycjaRaportu

        For Each lObjPozycja In Pozycje
            ' When DefaultSections is on, every top-level item after index 0 starts a new section.
            If lFormatTools.DefaultSections And lObjPozycja.Index > 0 Then
                lObjPozycja.NewSection = CApp.YesNo.Yes
            End If
            ' Silver is applied only with DefaultColors and only to top-level items that have
            ' children. Second-level items always get Gainsboro or White, and deeper levels keep
            ' their colors.
            If lFormatTools.DefaultColors And lObjPozycja.Pozycje.Count > 0 Then
                lObjPozycja.BackColor = Color.Silver
            End If
            lObjPozycja.ForeColor = Color.Black
            For Each lObjSubPozycja In lObjPozycja.Pozycje
                If lObjSubPozycja.Pozycje.Count > 0 Then
                    lObjSubPozycja.BackColor = Color.Gainsboro
                Else
                    lObjSubPozycja.BackColor = Color.White
                End If
                lObjSubPozycja.ForeColor = Color.Black
            Next
        Next
        Return lObjRet
    End Function

    ''' <summary>
    ''' The period is stored first because ObliczZalaczniki reads it later. ObliczFormuly runs only
    ''' if ObliczKwoty succeeded.
    ''' </summary>
    Friend Function ObliczRaport(ByVal lObjOkresOdDo As COkresOdDo) As CRet
        Dim lObjRet As New CRet

        mvarOkresOdDo = lObjOkresOdDo

        If lObjRet.BResult Then
            lObjRet = ObliczKwoty(lObjOkresOdDo)
        End If
        If lObjRet.BResult Then
            lObjRet = ObliczFormuly()
        End If
        Return lObjRet
    End Function

    Public Function ObliczZalaczniki() As CRet
        Dim lObjRet As New CRet
        Dim lObjDtZalaczniki As DataTable
        Dim lObjCmd As CSqlCommand
        Dim lSqlKwota As String
        Dim lSqlKonta As String
        Dim lSqlRejestry As String
        Dim lObjZalacznik As CZalacznikRaportuKs
        Dim lObjRejestrZalacznika As CRejestrZalacznikaRaportuKs
        Dim lObjKontoZalacznika As CKontoZalacznikaRaportuKs

        lObjCmd = New CSqlCommand
        ' This query, filtered on RokMiesiac = -1, gives the column layout that each Zalacznik's
        ' results are later merged into.
        lObjCmd.Command = "SELECT 0 AS IdZalacznika, D.Id AS IdDokumentu, D.DataDokumentu, D.NrDokumentu, D.Tresc, Sum(Z.KwotaWn) AS Kwota"
        lObjCmd.From = "FROM tbDokumenty D INNER JOIN tbZapisy Z ON D.Id = Z.IdDokumentu"
        lObjCmd.WhereItems.Add("D.RokMiesiac = -1")
        lObjCmd.WhereItems.Add("Z.RokMiesiac = -1")
        lObjCmd.GroupBy = "GROUP BY D.Id, D.DataDokumentu, D.NrDokumentu, D.Tresc"
        lObjCmd.OrderBy = "ORDER BY IdZalacznika, D.DataDokumentu, D.Id"
        mvarDTPozycjeZalacznikow = Db.GetDataTable(lObjCmd)
        mvarDTPozycjeZalacznikow.TableName = "tbPozycjeZalacznikow"
        Try
            For Each lObjZalacznik In Zalaczniki
                ' Only Zalacznik items that are active and of the Konta kind add rows.
                If lObjZalacznik.Aktywny = CApp.YesNo.Yes And lObjZalacznik.Rodzaj = CZalacznikRaportuKs.ERodzaj.Konta Then
                    lSqlKwota = ""
                    ' The amount expression is summed per document. For example, WnMinusMa gives
                    ' Sum(Z.KwotaWn - Z.KwotaMa).
                    Select Case lObjZalacznik.TypKwoty
                        Case CZalacznikRaportuKs.ETypKwoty.Wn : lSqlKwota = "Z.KwotaWn"
                        Case CZalacznikRaportuKs.ETypKwoty.Ma : lSqlKwota = "Z.KwotaMa"
                        Case CZalacznikRaportuKs.ETypKwoty.WnMinusMa : lSqlKwota = "Z.KwotaWn - Z.KwotaMa"
                        Case CZalacznikRaportuKs.ETypKwoty.MaMinusWn : lSqlKwota = "Z.KwotaMa - Z.KwotaWn"
                    End Select
                    lObjCmd = New CSqlCommand
                    lObjCmd.Command = "SELECT " & lObjZalacznik.Id & " AS IdZalacznika, D.Id AS IdDokumentu, D.DataDokumentu, D.NrDokumentu, D.Tresc, Sum(" & lSqlKwota & ") AS Kwota"
                    lObjCmd.From = "FROM tbDokumenty D INNER JOIN tbZapisy Z ON D.Id = Z.IdDokumentu"

                    ' Both month bounds of the stored period are inclusive.
                    lObjCmd.WhereItems.Add("Z.RokMiesiac >= " & mvarOkresOdDo.OkresOd.RokMiesiac & " AND Z.RokMiesiac <= " & mvarOkresOdDo.OkresDo.RokMiesiac & "")
                    ' No register filter is added for All or for an empty Rejestry list. Example:
                    ' Include with Rejestry ids 3 and 7 at indexes 0 and 1 gives D.IdRejestru IN
                    ' (3,7).
                    If lObjZalacznik.RejestryAkcja <> CZalacznikRaportuKs.ERejestryAkcja.All AndAlso lObjZalacznik.Rejestry.Count > 0 Then
                        lSqlRejestry = "D.IdRejestru "
                        Select Case lObjZalacznik.RejestryAkcja
                            Case CZalacznikRaportuKs.ERejestryAkcja.Include : lSqlRejestry &= "IN ("
                            Case CZalacznikRaportuKs.ERejestryAkcja.Exclude : lSqlRejestry &= "NOT IN ("
                        End Select
                        For Each lObjRejestrZalacznika In lObjZalacznik.Rejestry
                            If lObjRejestrZalacznika.Index = 0 Then
                                lSqlRejestry &= lObjRejestrZalacznika.RejestrDokumentow.Id
                            Else
                                lSqlRejestry &= "," & lObjRejestrZalacznika.RejestrDokumentow.Id
                            End If
                        Next
                        lSqlRejestry &= ")"
                        lObjCmd.WhereItems.Add(lSqlRejestry)
                    End If
                    lSqlKonta = ""
                    ' Each Konto number matches as a prefix, and the conditions are joined with
                    ' OR. For '20' the condition is LEFT(Z.NrKontaValue,2) = '20'. Single quotes
                    ' are doubled.
                    For Each lObjKontoZalacznika In lObjZalacznik.Konta
                        If lObjKontoZalacznika.Index = 0 Then
                            lSqlKonta &= "LEFT(Z.NrKontaValue," & Len(lObjKontoZalacznika.Konto.NrKontaValue) & ") = '" & Replace(lObjKontoZalacznika.Konto.NrKontaValue, "'", "''") & "' "
                        Else
                            lSqlKonta &= "OR LEFT(Z.NrKontaValue," & Len(lObjKontoZalacznika.Konto.NrKontaValue) & ") = '" & Replace(lObjKontoZalacznika.Konto.NrKontaValue, "'", "''") & "' "
                        End If
                    Next
                    ' With no Konta the condition is always false, so the Zalacznik adds no rows
                    ' instead of matching every account.
                    If lSqlKonta = "" Then lSqlKonta = "1 = 0 "
                    lObjCmd.WhereItems.Add("(" & lSqlKonta & ")")
                    lObjCmd.GroupBy = "GROUP BY D.Id, D.DataDokumentu, D.NrDokumentu, D.Tresc"
                    lObjCmd.OrderBy = "ORDER BY IdZalacznika, D.DataDokumentu, D.Id"
                    lObjDtZalaczniki = Db.GetDataTable(lObjCmd)
                    ' The rows are merged into the shared table, and IdZalacznika tells the rows
                    ' of different Zalacznik items apart.
                    If lObjDtZalaczniki.Rows.Count > 0 Then
                        mvarDTPozycjeZalacznikow.Merge(lObjDtZalaczniki)
                    End If
                End If
            Next
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try
        Return lObjRet
    End Function

    Public ReadOnly Property Zalaczniki() As CZalacznikiRaportuKs
        Get
            ' The collection is filled on first access, so the save hooks above load it when they
            ' touch it.
            If Not mvarZalaczniki.Filled Then mvarZalaczniki.FillCollection(False)
            Return mvarZalaczniki
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until ObliczZalaczniki has run on this instance.
    ''' </summary>
    Public ReadOnly Property DataTablePozycjeZalacznikow() As DataTable
        Get
            Return mvarDTPozycjeZalacznikow
        End Get
    End Property
End Class
