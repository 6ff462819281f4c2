' Maps a fixed-asset document to table tbDokumentyST and runs it through the CBaseDokument save
' pipeline. SetSqlFields lists the columns, SetSqlParams supplies their values on insert and
' update, and FillObjectFromDb rebuilds the object and its lookup references from a row.
' BeforeUpdate and AfterUpdate chain side effects on the linked SrodekTrwaly and the DokumentyKsef
' collection, chosen by the document kind's Rola. Each step runs only if the previous CRet
' succeeded. WrDokumentu derives the document amount from that Rola, and AllowUpdate and
' AllowDelete lock a document once it is in the books or a later document for the same asset
' exists.
Imports System.Data.SqlClient

Public Class CDokumentST
    Inherits CBaseDokument
    ''' <summary>
    ''' Cached result of the later-documents query. AllowUpdate queries only while this is Nothing.
    ''' </summary>
    Private mvarAllowUpdate As CRet
    Public RodzajDokumentuST As CRodzajDokumentuST
    Public SrodekTrwaly As CSrodekTrwaly
    Public MiejsceUzytkowania As CMiejsceUzytkowaniaST
    Public PrzyczynaLikwidacji As CPrzyczynaLikwidacjiST
    Public WrPocz As Decimal = 0
    Public WrPod_Art_15_Ust_5_CIT As CApp.YesNo = CApp.YesNo.No
    Public WrPoczPod As Decimal = 0
    Public WrPoczPodWrAkt As Decimal = 0
    Public WrAmortPod As Decimal = 0
    Public WrAmortPodWrAkt As Decimal = 0
    Public WrAmortNKUP As Decimal = 0
    Public WrRach_Art_31_Ust_3_UoR As CApp.YesNo = CApp.YesNo.No
    Public WrPoczRach As Decimal = 0
    Public WrPoczRachWrAkt As Decimal = 0
    Public WrAmortRach As Decimal = 0
    Public WrAmortRachWrAkt As Decimal = 0
    Public WrLikwidacji As Decimal = 0
    ''' <summary>
    ''' Backing field for DokumentyKsef, which fills it lazily on first read. FillObjectFromDb
    ''' replaces it with a new, unfilled collection, so a reloaded document does not keep items read
    ''' for an earlier row.
    ''' </summary>
    Public mvarDokumentyKsef As CDokumentyKsefDokST
    ''' <summary>
    ''' Reached only by chaining from the public constructor.
    ''' </summary>
    Private Sub New()
        RefItems = New CDokSTRefItems(Me)
    End Sub
    ''' <summary>
    ''' Starts a new document with an empty SrodekTrwaly. RodzajDokumentuST stays Nothing and must
    ''' be set before numbering, saving or reading WrDokumentu, because all of these dereference it.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        RefItems = New CDokSTRefItems(Me)
        SrodekTrwaly = New CSrodekTrwaly(Db)
        mvarDokumentyKsef = New CDokumentyKsefDokST(Me)
    End Sub
    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentST
    End Function
    Protected Overrides Function GetNewNrKolejny() As Integer
        ' Sequence numbers are scoped to rows with the same RokMiesiac and IdRodzajuDokumentuST,
        ' so each document kind keeps its own count within each month.
        GetNewNrKolejny = GetNewMaxId("NrKolejny", "WHERE RokMiesiac = " & Okres.RokMiesiac & " AND IdRodzajuDokumentuST = " & RodzajDokumentuST.Id)
    End Function
    Protected Overrides Function IsAutoNumer() As Boolean
        IsAutoNumer = True
    End Function
    Protected Overrides Function GetAutoNrDokumentu() As String
        ' Example: Symbol "OT " is trimmed to "OT", month 7 is padded to "07" and NrKolejny 5 is
        ' appended, giving "OT " & Rok & "/07/5".
        GetAutoNrDokumentu = Trim(RodzajDokumentuST.Symbol) & " " & Okres.Rok & "/" & Format(Okres.Miesiac, "00") & "/" & NrKolejny
    End Function
    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Dokument ST"
    End Function
    Public Overrides Function ToText() As String
        ToText = NrDokumentu
    End Function
    ''' <summary>
    ''' Each column added here has a matching @-parameter in SetSqlParams. WrDokumentu is a computed
    ''' property, and its value at save time is stored as a column.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdRodzajuDokumentuST")
        lTbFields.Add("IdSrodkaTrwalego")
        lTbFields.Add("IdMiejscaUzytkowania")
        lTbFields.Add("IdPrzyczynyLikwidacji")
        lTbFields.Add("WrPocz")
        lTbFields.Add("WrPod_Art_15_Ust_5_CIT")
        lTbFields.Add("WrPoczPod")
        lTbFields.Add("WrPoczPodWrAkt")
        lTbFields.Add("WrAmortPod")
        lTbFields.Add("WrAmortPodWrAkt")
        lTbFields.Add("WrAmortNKUP")
        lTbFields.Add("WrRach_Art_31_Ust_3_UoR")
        lTbFields.Add("WrPoczRach")
        lTbFields.Add("WrPoczRachWrAkt")
        lTbFields.Add("WrAmortRach")
        lTbFields.Add("WrAmortRachWrAkt")
        lTbFields.Add("WrLikwidacji")
        lTbFields.Add("WrDokumentu")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        RodzajDokumentuST = New CRodzajDokumentuST(Db)
        ' The kind and asset ids are read unconditionally. The place of use and the liquidation
        ' reason are optional and become Nothing when their column is DBNull, which mirrors how
        ' SetSqlParams writes them.
        RodzajDokumentuST.Fill(lObjRow("IdRodzajuDokumentuST"))
        SrodekTrwaly = New CSrodekTrwaly(Db)
        SrodekTrwaly.Fill(lObjRow("IdSrodkaTrwalego"))
        If Not IsDBNull(lObjRow("IdMiejscaUzytkowania")) Then
            MiejsceUzytkowania = New CMiejsceUzytkowaniaST(Db)
            MiejsceUzytkowania.Fill(lObjRow("IdMiejscaUzytkowania"))
        Else
            MiejsceUzytkowania = Nothing
        End If
        If Not IsDBNull(lObjRow("IdPrzyczynyLikwidacji")) Then
            PrzyczynaLikwidacji = New CPrzyczynaLikwidacjiST(Db)
            PrzyczynaLikwidacji.Fill(lObjRow("IdPrzyczynyLikwidacji"))
        Else
            PrzyczynaLikwidacji = Nothing
        End If
        ' These columns are converted implicitly from Object, so a DBNull in any of them would
        ' raise an InvalidCastException.
        WrPocz = lObjRow("WrPocz")
        WrPod_Art_15_Ust_5_CIT = lObjRow("WrPod_Art_15_Ust_5_CIT")
        WrPoczPod = lObjRow("WrPoczPod")
        WrPoczPodWrAkt = lObjRow("WrPoczPodWrAkt")
        WrAmortPod = lObjRow("WrAmortPod")
        WrAmortPodWrAkt = lObjRow("WrAmortPodWrAkt")
        WrAmortNKUP = lObjRow("WrAmortNKUP")
        WrRach_Art_31_Ust_3_UoR = lObjRow("WrRach_Art_31_Ust_3_UoR")
        WrPoczRach = lObjRow("WrPoczRach")
        WrPoczRachWrAkt = lObjRow("WrPoczRachWrAkt")
        WrAmortRach = lObjRow("WrAmortRach")
        WrAmortRachWrAkt = lObjRow("WrAmortRachWrAkt")
        WrLikwidacji = lObjRow("WrLikwidacji")
        ' A new, unfilled collection, so the next read of DokumentyKsef loads the items for this
        ' row.
        mvarDokumentyKsef = New CDokumentyKsefDokST(Me)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Only insert and update receive these parameters; delete relies on whatever the
                ' base class adds.
                lObjCmd.Parameters.Add(New SqlParameter("@RokMiesiac", Okres.RokMiesiac))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuDokumentuST", RodzajDokumentuST.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdSrodkaTrwalego", SrodekTrwaly.Id))
                ' A missing lookup is written as DBNull.Value, not as an Id.
                If Not IsNothing(MiejsceUzytkowania) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdMiejscaUzytkowania", MiejsceUzytkowania.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdMiejscaUzytkowania", DBNull.Value))
                End If
                If Not IsNothing(PrzyczynaLikwidacji) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPrzyczynyLikwidacji", PrzyczynaLikwidacji.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPrzyczynyLikwidacji", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@WrPocz", WrPocz))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPod_Art_15_Ust_5_CIT", WrPod_Art_15_Ust_5_CIT))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPoczPod", WrPoczPod))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPoczPodWrAkt", WrPoczPodWrAkt))
                lObjCmd.Parameters.Add(New SqlParameter("@WrAmortPod", WrAmortPod))
                lObjCmd.Parameters.Add(New SqlParameter("@WrAmortPodWrAkt", WrAmortPodWrAkt))
                lObjCmd.Parameters.Add(New SqlParameter("@WrAmortNKUP", WrAmortNKUP))
                lObjCmd.Parameters.Add(New SqlParameter("@WrRach_Art_31_Ust_3_UoR", WrRach_Art_31_Ust_3_UoR))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPoczRach", WrPoczRach))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPoczRachWrAkt", WrPoczRachWrAkt))
                lObjCmd.Parameters.Add(New SqlParameter("@WrAmortRach", WrAmortRach))
                lObjCmd.Parameters.Add(New SqlParameter("@WrAmortRachWrAkt", WrAmortRachWrAkt))
                lObjCmd.Parameters.Add(New SqlParameter("@WrLikwidacji", WrLikwidacji))
                lObjCmd.Parameters.Add(New SqlParameter("@WrDokumentu", WrDokumentu))
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        ' The base result comes first. Each branch acts only if that result succeeded, and its own
        ' CRet then replaces it, so a failed save of the asset or of DokumentyKsef is what the
        ' caller sees.
        BeforeUpdate = MyBase.BeforeUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If BeforeUpdate.BResult Then
                    ' For BO and OT documents, the asset record is saved together with the
                    ' document and ahead of the document row, so SrodekTrwaly.Id is already the
                    ' saved Id when it is written to IdSrodkaTrwalego.
                    If RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO Or RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT Then
                        If Not IsNothing(SrodekTrwaly) Then
                            BeforeUpdate = SrodekTrwaly.Save
                        End If
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If BeforeUpdate.BResult Then
                    If RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO Or RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT Then
                        If Not IsNothing(SrodekTrwaly) Then
                            BeforeUpdate = SrodekTrwaly.Save
                        End If
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    ' On delete, the linked DokumentyKsef collection is emptied and saved before
                    ' the document row itself is removed.
                    DokumentyKsef.Clear()
                    BeforeUpdate = DokumentyKsef.Save
                End If
        End Select
    End Function
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = MyBase.AfterUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If AfterUpdate.BResult Then
                    ' After an insert, Parent is reassigned to Me before the save, so the children
                    ' are saved against the document that now exists. The save is skipped when
                    ' there are no items and no pending deletions.
                    If DokumentyKsef.Count > 0 Or DokumentyKsef.DeletedItems.Count > 0 Then
                        DokumentyKsef.Parent = Me
                        AfterUpdate = DokumentyKsef.Save
                    End If
                End If
                If AfterUpdate.BResult Then
                    ' An LT document flags its asset as liquidated (Likwidacja = Yes) once the
                    ' document row is stored. Deleting an LT document resets the flag further
                    ' down.
                    If RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.LT Then
                        If Not IsNothing(SrodekTrwaly) Then
                            AfterUpdate = Db.ExecuteNonQuerySqlCommand("UPDATE tbSrodkiTrwale SET Likwidacja = " & CApp.YesNo.Yes & " WHERE Id = " & SrodekTrwaly.Id)
                        End If
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    If DokumentyKsef.Count > 0 Or DokumentyKsef.DeletedItems.Count > 0 Then
                        DokumentyKsef.Parent = Me
                        AfterUpdate = DokumentyKsef.Save
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If AfterUpdate.BResult Then
                    ' Deleting a BO or OT document also deletes its asset record, after the
                    ' document row is gone.
                    If RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.BO Or RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.OT Then
                        If Not IsNothing(SrodekTrwaly) Then
                            AfterUpdate = SrodekTrwaly.Delete
                        End If
                    End If
                End If
                If AfterUpdate.BResult Then
                    If RodzajDokumentuST.Rola = CRodzajDokumentuST.ERola.LT Then
                        If Not IsNothing(SrodekTrwaly) Then
                            AfterUpdate = Db.ExecuteNonQuerySqlCommand("UPDATE tbSrodkiTrwale SET Likwidacja = " & CInt(CApp.YesNo.No) & " WHERE Id = " & SrodekTrwaly.Id)
                        End If
                    End If
                End If
        End Select
        Return AfterUpdate
    End Function
    ''' <summary>
    ''' Picks the amount by Rola. Example: a BO document with WrPoczPod 1000 and WrAmortPod 300
    ''' gives 700, while an OT document with the same values gives 1000. Roles not listed give 0.
    ''' </summary>
    Public ReadOnly Property WrDokumentu() As Decimal
        Get
            Select Case RodzajDokumentuST.Rola
                Case Is = CRodzajDokumentuST.ERola.BO
                    Return WrPoczPod - WrAmortPod
                Case Is = CRodzajDokumentuST.ERola.OT
                    Return WrPoczPod
                Case Is = CRodzajDokumentuST.ERola.MT
                    Return WrPoczPodWrAkt
                Case Is = CRodzajDokumentuST.ERola.K_WP_POD
                    Return WrPoczPodWrAkt
                Case Is = CRodzajDokumentuST.ERola.AM_POD
                    Return WrAmortPod
                Case Is = CRodzajDokumentuST.ERola.K_AM_POD
                    Return WrAmortPodWrAkt
                Case Is = CRodzajDokumentuST.ERola.LT
                    Return WrLikwidacji
                Case Else
                    Return 0
            End Select
        End Get
    End Property
    Public Property DokumentyKsef As CDokumentyKsefDokST
        Get
            ' Loaded on first access only; later reads return the same instance until it is
            ' replaced.
            If Not mvarDokumentyKsef.Filled Then
                mvarDokumentyKsef.FillCollection(False)
            End If
            DokumentyKsef = mvarDokumentyKsef
        End Get
        Set(value As CDokumentyKsefDokST)
            ' Assigning a collection also points its Parent at this document.
            mvarDokumentyKsef = value
            mvarDokumentyKsef.Parent = Me
        End Set
    End Property
    Public Overrides Function Validate(ByVal lValidateType As eValidateType) As CRet
        Validate = MyBase.Validate(lValidateType)
        Select Case lValidateType
            Case eValidateType.Delete
                ' For Delete, the base result is overwritten, so the outcome depends solely on
                ' AllowDelete.
                Validate = New CRet(AllowDelete)
        End Select
    End Function
    ''' <summary>Sprawdza czy można zaszata/zapisać dokument. Blokada jest ustalana ze względu na sekwencje,
    ''' istnieje możliwość gdy dokument nie został włączony do żadnej księgi główne lub gdy kolejny (wg nr kolejnego) dokument nie jest wykonany w księgach głównych
    ''' Przykład System.Data.SqlClient.SqlCommand:
    ''' DST 16/BK/3	010.0007	1300-00-00						2018-06-25							NZ		25343.00
    ''' DST 16/BK/4	010.0007	1300-07-31	1300-07-31	2018-07-31	2018-08-17							NZ		170.00
    ''' Możliwe jest exportowanie do księgi nr 1  dokumentu 16 i usunięcie 4 (DST 16/BK/4). Daje to sekwencje 1 - 3.
    ''' Import do drugiej ksiegi dokumentu 16 (DST 16 /7 wykonany do drugiej księgi spowoduje powstanie błędu.
    ''' Dlatego sprawdzamy czy później mamy dokument który jest w księgach.
    '''     Poprawne:                     błędne:
    ''' księga 1	2	3	4	5	6	  księga 1	2	3	4	5	6
    '''    15	15	16	16	17	17	    15	15	16	16	17	17
    '''  Poprawne jest z reguły                Nie pokzauje błedu, a podczas importu pojawi się blok i zapis do bazy nie będzie możliwy,
    '''  gdy dokument woryginekresie wcześniejszym                  dlatego blokujemy wcześniej już taki dokument.</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AllowUpdate() As Boolean
        ' A document that has never been saved (Id 0) can always be edited.
        If Me.Id = 0 Then
            AllowUpdate = True
            Exit Function
        End If
        ' A document already included in the books is locked.
        If Me.Ksiegi = CApp.YesNo.Yes Then
            AllowUpdate = False
            Exit Function
        End If
        If IsNothing(mvarAllowUpdate) Then
            Dim lObjDt As DataTable
            Dim lObjSqlCommand As New CSqlCommand
            lObjSqlCommand.Command = "SELECT TOP 1 DST.Id "
            lObjSqlCommand.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
            ' Editing is blocked if the asset has any LT document, including this one, or any
            ' document with a higher Id. Example: for OT Id 10 and MT Id 12 on the same asset,
            ' checking 10 finds 12 and returns False, while checking 12 returns True unless an LT
            ' exists. The answer is cached in mvarAllowUpdate.
            lObjSqlCommand.WhereItems.Add("(IdSrodkaTrwalego = @IdSrodkaTrwalego AND RDST.Rola = @Rola_LT) OR (DST.Id > @Id AND IdSrodkaTrwalego = @IdSrodkaTrwalego)")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", Me.Id))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Me.SrodekTrwaly.Id))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_LT", CRodzajDokumentuST.ERola.LT))
            lObjDt = Db.GetDataTable(lObjSqlCommand)
            mvarAllowUpdate = New CRet(lObjDt.Rows.Count = 0)
        End If
        AllowUpdate = mvarAllowUpdate.BResult
    End Function
    ''' <summary>
    ''' Same Id-0 and books rules as AllowUpdate, but without the LT condition. The query is not
    ''' cached and runs on every call.
    ''' </summary>
    Public Function AllowDelete() As Boolean
        Dim lObjDt As DataTable
        If Me.Id = 0 Then
            AllowDelete = True
            Exit Function
        End If
        If Me.Ksiegi = CApp.YesNo.Yes Then
            AllowDelete = False
            Exit Function
        End If
        Dim lObjSqlCommand As New CSqlCommand
        lObjSqlCommand.Command = "SELECT TOP 1 DST.Id "
        lObjSqlCommand.From = "FROM tbDokumentyST DST "
        lObjSqlCommand.WhereItems.Add("IdSrodkaTrwalego = @IdSrodkaTrwalego")
        ' Only a later document (higher Id) for the same asset blocks deletion, so documents can
        ' be removed only from the newest one backwards.
        lObjSqlCommand.WhereItems.Add("Id > @Id")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Me.SrodekTrwaly.Id))
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Id", Me.Id))
        lObjDt = Db.GetDataTable(lObjSqlCommand)
        AllowDelete = (lObjDt.Rows.Count = 0)
    End Function
End Class
