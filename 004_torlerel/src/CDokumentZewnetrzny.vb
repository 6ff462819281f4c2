' Persists an external document's metadata row (UniId, parent reference and context) through the
' base class's field and parameter hooks, and keeps the document's content separately as binary
' data. The content moves between a local CTempFile and the document database on a connection
' opened from a CLogOnInfo. The rows there are keyed by the current Ewidencja symbol plus this
' object's UniId. Deleting the metadata record first deletes the stored content through
' BeforeUpdate. The parent object is resolved from the stored UniId and type when a record is
' loaded without a supplied Parent. The stored parent values in turn come from Parent whenever one
' is set.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Specialized


Public Class CDokumentZewnetrzny
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Used only while Parent is Nothing; the ParentUniId getter prefers Parent.UniId when a parent
    ''' object is attached.
    ''' </summary>
    Private mvarParentUniId As Integer = 0
    Private mvarParentType As eUniObjectType = eUniObjectType.None
    Private mvarKontekst As eKontekst = eKontekst.None
    ''' <summary>
    ''' Stays Nothing until CreateTempFileFromExistingFile or GetDocFromDatabase succeeds; both set
    ''' it back to Nothing when writing the temp file fails.
    ''' </summary>
    Private mvarTempFile As CTempFile

    ''' <summary>
    ''' Persisted in the Kontekst column, so inserting or reordering members would change the
    ''' meaning of rows already stored.
    ''' </summary>
    Public Enum eKontekst
        None
        DzTechniczny
        Czynsze
        Sekretariat
        Ksiegowosc
        Windykacja
        Elvonix
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' A non-positive id leaves an empty, unsaved object instead of querying the table.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyZewnetrzne"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("UniId")
            .Add("ParentUniId")
            .Add("ParentType")
            .Add("Kontekst")
        End With
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' UniId is assigned on the first insert or update and never changed afterwards.
                ' SaveDocToDatabase and DeleteDocFromDatabase key the binary content by it, so the
                ' record needs its UniId before content is stored.
                If UniId = 0 Then
                    UniId = GetNewUniId()
                End If

                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))

                ' Goes through the properties rather than the fields, so an attached Parent object
                ' overrides whatever ParentUniId/ParentType were set directly.
                lObjCmd.Parameters.Add(New SqlParameter("@ParentUniId", ParentUniId))
                lObjCmd.Parameters.Add(New SqlParameter("@ParentType", ParentType))
                lObjCmd.Parameters.Add(New SqlParameter("@Kontekst", mvarKontekst))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        UniId = lObjRow("UniId")
        mvarParentUniId = lObjRow("ParentUniId")
        mvarParentType = lObjRow("ParentType")
        mvarKontekst = lObjRow("Kontekst")

        ' A Parent passed to the constructor wins; otherwise it is rebuilt from the stored
        ' reference and stays Nothing when GetParent finds no matching object.
        If IsNothing(Parent) Then
            Parent = GetParent(mvarParentUniId, mvarParentType)
        End If
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        BeforeUpdate = New CRet

        Select Case e
            ' On delete, the content row in the document database is removed first, and that
            ' call's CRet becomes the hook's result.
            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    BeforeUpdate = DeleteDocFromDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo)
                End If
        End Select
    End Function


    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        AfterUpdate = New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                End If
        End Select
    End Function

    Private Function GetNewUniId() As Integer
        GetNewUniId = GetNewMaxId("UniId", "")
    End Function

    ''' <summary>
    ''' Opens its own connection with the given logon info. If opening fails, that failing CRet is
    ''' returned and no DELETE runs. The connection is closed only on the path where it was opened.
    ''' </summary>
    Friend Function DeleteDocFromDatabase(ByVal lObjLogOnInfo As CLogOnInfo) As CRet
        DeleteDocFromDatabase = New CRet
        Dim cstObj As New CSqlDatabaseTools
        DeleteDocFromDatabase = cstObj.OpenSqlConnection(lObjLogOnInfo)

        If DeleteDocFromDatabase.BResult Then
            Dim lObjSqlCommand As New CSqlCommand
            With lObjSqlCommand
                .Command = "DELETE FROM " & TableName() & " WHERE SymbolEwidencji = @SymbolEwidencji AND UniId = @UniId"
                .Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolEwidencji", ObjApp.Ewidencja.Symbol))
                .Parameters.Add(New CSqlCommand.CSqlParameter("@UniId", UniId))

                DeleteDocFromDatabase = cstObj.ExecuteSqlCommand(lObjSqlCommand)
                cstObj.CloseSqlConnection()
            End With
        End If
        cstObj = Nothing
    End Function

    ''' <summary>
    ''' Upserts the temp file's bytes: it looks for an existing row with the same Ewidencja symbol
    ''' and UniId and issues UPDATE if one is found, INSERT otherwise. For example, a second save of
    ''' the document with UniId 57 finds the earlier row and overwrites BinaryData and FileExt in
    ''' place. Without a temp file, or when its bytes cannot be read, it fails with a message before
    ''' any connection is opened.
    ''' </summary>
    Friend Function SaveDocToDatabase(ByVal lObjLogOnInfo As CLogOnInfo) As CRet
        SaveDocToDatabase = New CRet
        Dim csdt As New CSqlDatabaseTools

        If Not IsNothing(TempFile) Then
            Dim bytes() As Byte = TempFile.ReadBytes()
            ' ReadBytes gives Nothing both on an I/O error and when fewer bytes were read than the
            ' file length.
            If Not IsNothing(bytes) Then

                SaveDocToDatabase = csdt.OpenSqlConnection(lObjLogOnInfo)

                If SaveDocToDatabase.BResult Then
                    ' Apostrophes in the symbol are doubled so the concatenated literal stays
                    ' well-formed; UniId is an Integer and is appended as digits.
                    Dim tbDoc As DataTable = csdt.GetDataTable("SELECT Id FROM " & TableName() & " WHERE SymbolEwidencji = '" & Replace(ObjApp.Ewidencja.Symbol, "'", "''") & "' AND UniId = " & UniId & "")
                    If tbDoc.Rows.Count > 0 Then
                        Dim lObjSqlCommand As New CSqlCommand
                        lObjSqlCommand.Command = "UPDATE " & TableName() & " SET BinaryData = @BinaryData, FileExt = @FileExt WHERE SymbolEwidencji = @SymbolEwidencji AND UniId = @UniId"
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolEwidencji", ObjApp.Ewidencja.Symbol))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@UniId", UniId))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@FileExt", TempFile.FileExt))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@BinaryData", bytes))
                        SaveDocToDatabase = csdt.ExecuteSqlCommand(lObjSqlCommand)
                    Else
                        Dim lObjSqlCommand As New CSqlCommand
                        lObjSqlCommand.Command = "INSERT INTO " & TableName() & " (SymbolEwidencji, UniId, FileExt, BinaryData) VALUES (@SymbolEwidencji, @UniId, @FileExt, @BinaryData)"
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@SymbolEwidencji", ObjApp.Ewidencja.Symbol))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@UniId", UniId))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@FileExt", TempFile.FileExt))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@BinaryData", bytes))
                        SaveDocToDatabase = csdt.ExecuteSqlCommand(lObjSqlCommand)
                    End If
                    csdt.CloseSqlConnection()
                End If
            Else
                ' Temp file exists but its content could not be read.
                SaveDocToDatabase = New CRet(False, "Nie można odczytać skojarzonego dokumentu!")
            End If
        Else
            ' No temp file has been attached to this document.
            SaveDocToDatabase = New CRet(False, "Brak skojarzonego dokumentu!")
        End If
        csdt = Nothing
    End Function

    ''' <summary>
    ''' Loads FileExt and BinaryData for this UniId and recreates a local temp file from them. The
    ''' connection is closed right after the query, before the data is processed. When no row exists
    ''' or the data is empty, the opening's successful CRet is returned and mvarTempFile is left as
    ''' it was.
    ''' </summary>
    Friend Function GetDocFromDatabase(ByVal lObjLogOnInfo As CLogOnInfo) As CRet
        GetDocFromDatabase = New CRet
        Dim csdt As New CSqlDatabaseTools
        GetDocFromDatabase = csdt.OpenSqlConnection(lObjLogOnInfo)

        If GetDocFromDatabase.BResult Then
            Dim tbDoc As DataTable = csdt.GetDataTable("SELECT FileExt, BinaryData FROM " & TableName() & " WHERE SymbolEwidencji = '" & Replace(ObjApp.Ewidencja.Symbol, "'", "''") & "' AND UniId = " & UniId & "")
            csdt.CloseSqlConnection()

            If tbDoc.Rows.Count > 0 Then
                Dim dr As DataRow = tbDoc.Rows(0)
                Dim bytes() As Byte = dr("BinaryData")
                If bytes.GetLength(0) > 0 Then
                    mvarTempFile = New CTempFile()
                    ' Must be set before CreateFromBinaryData, because the temp path is built from
                    ' FileExt at write time.
                    mvarTempFile.FileExt = dr("FileExt")
                    GetDocFromDatabase = mvarTempFile.CreateFromBinaryData(bytes)
                    If Not GetDocFromDatabase.BResult Then
                        mvarTempFile = Nothing
                    End If
                End If
            End If
        End If
        csdt = Nothing
    End Function


    ''' <summary>
    ''' Maps the stored type to its class and loads it by UniId. The object is returned only when
    ''' the load produced a positive Id. For example, (42, Lokal) yields a CLokal filled by UniId
    ''' 42, while an unmatched UniId, a zero UniId, None or an unlisted type all return Nothing.
    ''' </summary>
    Private Function GetParent(ByVal lParentUniId As Integer, ByVal lParentType As eUniObjectType) As CBaseDbObject
        GetParent = Nothing

        If lParentUniId > 0 And lParentType <> eUniObjectType.None Then
            Select Case lParentType
                Case eUniObjectType.Osiedle
                    GetParent = New COsiedle(Db)
                    GetParent.FillByField("UniId", lParentUniId)
                Case eUniObjectType.Nieruchomosc
                    GetParent = New CNieruchomosc(Db)
                    GetParent.FillByField("UniId", lParentUniId)
                Case eUniObjectType.Budynek
                    GetParent = New CBudynek(Db)
                    GetParent.FillByField("UniId", lParentUniId)
                Case eUniObjectType.Lokal
                    GetParent = New CLokal(Db)
                    GetParent.FillByField("UniId", lParentUniId)
                Case eUniObjectType.PozycjaSlownika
                    GetParent = New CPozycjaSlownika(Db)
                    GetParent.FillByField("UniId", lParentUniId)
            End Select

            If Not IsNothing(GetParent) Then
                If GetParent.Id > 0 Then
                    Exit Function
                End If
            End If
        End If
        GetParent = Nothing
    End Function

    ''' <summary>
    ''' Copies the given file into a fresh temp file; on failure the reference is cleared, so any
    ''' previously attached temp file is dropped either way.
    ''' </summary>
    Friend Function CreateTempFileFromExistingFile(ByVal lStrPathAndFileName As String) As CRet
        CreateTempFileFromExistingFile = New CRet
        mvarTempFile = New CTempFile()
        CreateTempFileFromExistingFile = mvarTempFile.CreateFromFile(lStrPathAndFileName)
        If Not CreateTempFileFromExistingFile.BResult Then
            mvarTempFile = Nothing
        End If
    End Function

    Friend ReadOnly Property TempFile As CTempFile
        Get
            TempFile = mvarTempFile
        End Get
    End Property

    ''' <summary>
    ''' The setter writes only the field, so an assigned value has no effect while Parent is set.
    ''' </summary>
    Friend Property ParentUniId As Integer
        Get
            If Not IsNothing(Parent) Then
                ParentUniId = Parent.UniId
            Else
                ParentUniId = mvarParentUniId
            End If
        End Get
        Set(value As Integer)
            mvarParentUniId = value
        End Set
    End Property

    ''' <summary>
    ''' Derived from the runtime class name of Parent; a Parent of any class not listed here yields
    ''' None, which is then what SetSqlParams stores.
    ''' </summary>
    Friend Property ParentType As eUniObjectType
        Get
            If Not IsNothing(Parent) Then
                ParentType = eUniObjectType.None
                Select Case TypeName(Parent)
                    Case "COsiedle"
                        ParentType = eUniObjectType.Osiedle
                    Case "CBudynek"
                        ParentType = eUniObjectType.Budynek
                    Case "CNieruchomosc"
                        ParentType = eUniObjectType.Nieruchomosc
                    Case "CLokal"
                        ParentType = eUniObjectType.Lokal
                    Case "CPozycjaSlownika"
                        ParentType = eUniObjectType.PozycjaSlownika
                End Select
            Else
                ParentType = mvarParentType
            End If
        End Get
        Set(value As eUniObjectType)
            mvarParentType = value
        End Set
    End Property

    Friend Property Kontekst As eKontekst
        Get
            Kontekst = mvarKontekst
        End Get
        Set(value As eKontekst)
            mvarKontekst = value
        End Set
    End Property

End Class
