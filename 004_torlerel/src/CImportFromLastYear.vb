' Copies a CEwidencja's data from the previous year's period into the given period.
' CopyDataFromLastYear opens and closes the prior-year period on one CDb, opens a SQL connection
' on that same CDb with the source logon, then opens the target period on a second CDb and passes
' both to Import. Each step runs only while the CRet result stays successful, and failures are
' shown in a message box.
Imports torlerel.DatabaseStruct
Imports System.Data.SqlClient

Partial Public Class CImportFromLastYear
#Region "Variables"
    Public Event Status As StatusEventHandler
    Private lObjOldNewAllItems As COldNewItemsCollection
#End Region

#Region "Constructor"
    Public Sub New()
        lObjOldNewAllItems = New COldNewItemsCollection
    End Sub
#End Region

    Friend Function CopyDataFromLastYear(ByVal lObjSrcLogOnInfo As CLogOnInfo, ByVal lObjEwidencja As CEwidencja, ByVal lObjOkresEwidencji As COkresEwidencji) As CRet
        Dim lObjRetVal As New CRet
        Dim lObjDb As New CDb
        Dim lObjDbTrg As New CDb
        ' Reset on every call so items from an earlier copy are not carried over.
        lObjOldNewAllItems = New COldNewItemsCollection

        Try
            '------------ Otwarcie ewidencji z roku ubieglego ------------
            lObjRetVal = lObjDb.OtworzEwidencjeForDbAdmin(lObjEwidencja, lObjEwidencja.Okresy.ItemByRok(CShort(lObjOkresEwidencji.Rok - 1)))
            ' Only the result of this open/close pair gates the next step. A Rok of N looks up
            ' period N-1. If the CShort conversion overflows, it throws and the outer Catch
            ' handles it.
            If lObjRetVal.BResult = True Then lObjRetVal = lObjDb.ZamknijEwidencjeForDbAdmin()
            '-------------------------------------------------------------------------------
            '------------ Polaczenie do bazy ----------------------
            If lObjRetVal.BResult = True Then lObjRetVal = lObjDb.OpenSqlConnection(lObjSrcLogOnInfo)
            '-------------------------------------------------------------------------------
            If lObjRetVal.BResult = True Then
                '------------ Otwarcie ewidencji nowego roku ------------

                lObjRetVal = lObjDbTrg.OtworzEwidencjeForDbAdmin(lObjEwidencja, lObjOkresEwidencji)



                Try
                    '------------ Import -----------------------------------
                    If lObjRetVal.BResult = True Then lObjRetVal = Me.Import(lObjDb, lObjDbTrg)
                    '------------ Blad ewentualny -------------------------
                    If lObjRetVal.BResult = False Then lObjRetVal.MessageBox("Otwieranie nowego roku.", MsgBoxStyle.Information)
                    '-------------------------------------------------------------------------------
                Finally
                    '------------ Zamkniecie ewidencji dla nowego roku ------------
                    Dim lObjCloseRet As CRet = lObjDbTrg.ZamknijEwidencjeForDbAdmin
                    ' The close always runs. Its result replaces the return value only when
                    ' everything before it succeeded, so an earlier error is kept.
                    If lObjRetVal.BResult = True Then lObjRetVal = lObjCloseRet
                    '-------------------------------------------------------------------------------
                End Try
            End If

        Catch ex As Exception
            ' Any exception becomes a failed CRet that carries its message.
            lObjRetVal = New CRet(False, ex.Message)
            lObjRetVal.MessageBox("Otwieranie nowego roku.", MsgBoxStyle.Information)
        End Try

        ' This is outside the Try, so the source connection is closed on both success and failure.
        If lObjDb.Connected = True Then lObjDb.CloseSqlConnection()
        lObjDb = Nothing

        Return lObjRetVal
    End Function


End Class
