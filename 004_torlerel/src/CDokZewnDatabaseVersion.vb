''' <summary>
''' Brings the SQL table tbDokumentyZewnetrzne to its expected layout through the CSqlDatabaseTools
''' instance passed to the constructor. Create_DokZewnTable first creates the table through
''' CreatePVTableIdField when ExistTable reports it absent. Only if that step succeeds does it add
''' each missing column among SymbolEwidencji, UniId, FileExt and BinaryData. Chk001_Create_Fields
''' adds the same columns but never creates the table. Every column is checked with ExistColumn
''' before CreateColumn, so a repeated run leaves existing columns alone. Each CreateColumn call
''' overwrites lRet and later columns are still tried, so the caller gets only the result of the
''' last column created.
''' </summary>
Public Class CDokZewnDatabaseVersion

    Dim mvarSqlDbTools As CSqlDatabaseTools

    Friend Sub New(ByVal lObjSqlDbTools As CSqlDatabaseTools)

        mvarSqlDbTools = lObjSqlDbTools

    End Sub

    Friend Function Chk001_Create_Fields() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbDokumentyZewnetrzne"

        If lRet.BResult Then

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "SymbolEwidencji") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "SymbolEwidencji", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "UniId") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "FileExt") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "FileExt", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "BinaryData") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "BinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")

            End If

        End If

        Return lRet

    End Function

    Friend Function Create_DokZewnTable() As CRet

        Dim lRet As New CRet
        Dim lStrTableName As String = ""

        lStrTableName = "tbDokumentyZewnetrzne"

        If Not mvarSqlDbTools.ExistTable(lStrTableName) Then

            lRet = mvarSqlDbTools.CreatePVTableIdField(lStrTableName)

        End If

        If lRet.BResult Then

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "SymbolEwidencji") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "SymbolEwidencji", CSqlDatabaseTools.eFieldType.varchar, 100, 0, False, "''")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "UniId") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "UniId", CSqlDatabaseTools.eFieldType.int, 0, 0, False, "0")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "FileExt") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "FileExt", CSqlDatabaseTools.eFieldType.varchar, 10, 0, False, "''")

            End If

            If Not mvarSqlDbTools.ExistColumn(lStrTableName, "BinaryData") Then
                lRet = mvarSqlDbTools.CreateColumn(lStrTableName, "BinaryData", CSqlDatabaseTools.eFieldType.binarymax, 0, 0, True, "")

            End If

        End If

        Return lRet

    End Function


End Class
