' Holds one SqlConnection and at most one SqlTransaction, and reports transaction outcomes as CRet
' values instead of throwing. Callers begin a transaction, then create commands through
' CreateCommand so they join it, then commit or roll back.
Imports System.Data.SqlClient

Public Class CDbConnection
    Private mvarCnn As SqlConnection
    Private mvarTransaction As SqlTransaction


    Public Function SaveDbObject(ByVal lObjDbDbObject As CBaseDbObject) As CRet
        Return New CRet

    End Function

    Public Function CreateCommand(Optional ByVal LTimeout As Integer = 240) As SqlCommand
        Dim lObjTmp As SqlCommand

        lObjTmp = mvarCnn.CreateCommand
        lObjTmp.CommandTimeout = LTimeout
        ' The stored transaction is attached because SqlClient refuses to run a command on a
        ' connection with a pending transaction unless the command carries that transaction. When
        ' none was begun, this is Nothing.
        lObjTmp.Transaction = mvarTransaction
        Return lObjTmp

    End Function

    Public Function BeginTrans(Optional ByVal iso As IsolationLevel = IsolationLevel.ReadUncommitted) As CRet
        If IsNothing(mvarCnn) Then
            Return New CRet(False, "BeginTrans: Brak połączenia!")
        End If
        ' A live transaction is reused, not nested. After Commit or Rollback its Connection
        ' becomes Nothing, so the next call starts a fresh one.
        If IsNothing(mvarTransaction) OrElse IsNothing(mvarTransaction.Connection) Then
            Try
                mvarTransaction = mvarCnn.BeginTransaction(iso)
            Catch ex As Exception
                Return New CRet(False, ex.Message)
            End Try
        End If


        Return New CRet

    End Function

    Public Function CommitTrans() As CRet
        Try
            mvarTransaction.Commit()
        Catch ex As Exception
            Return New CRet(False, "CommitTrans: " & ex.Message)
        End Try

        Return New CRet

    End Function

    Public Function RollbackTrans() As CRet
        Try
            mvarTransaction.Rollback()
        Catch ex As Exception
            Return New CRet(False, "RollbackTrans: " & ex.Message)
        End Try

        Return New CRet


    End Function


End Class
