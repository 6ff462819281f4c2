' Represents one file attached to a case (CSprawa) as a row of tbDokumentySpraw, linked to the
' case by IdSprawy and to a user by IdUser. Setting SrcFile fixes the stored file name and the
' display name. On insert, BeforeUpdate first assigns UniId and then copies the source file into
' the case's file folder, under the name built by FileNameAndPath. Loading from the database
' rebuilds the parent case only when none was supplied, and always rebuilds the user.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO
Imports PvXsd

Public Class CDokumentSprawy
    Inherits CBaseDbObjectItem

#Region "Variables"
    Private mvarNazwaPliku As String = ""
    Private mvarSrcFile As String = ""
    ''' <summary>
    ''' Starts as the current application user, so a document created in this session records that
    ''' user in IdUser; FillObjectFromDb replaces it with the user stored in the row.
    ''' </summary>
    Private mvarUser As New CUser(ObjApp.CurrentUser.Id)

#End Region


    Friend Sub New()
    End Sub
    Public Sub New(lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Integer)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    ''' <summary>
    ''' Parent is set before Fill so that FillObjectFromDb keeps the given case instead of loading a
    ''' new CSprawa by IdSprawy.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbDokumentySpraw"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Dokument sprawy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdSprawy")
        lTbFields.Add("NazwaPliku")
        lTbFields.Add("IdUser")
        lTbFields.Add("UniId")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The case is loaded from the row's IdSprawy through this object's Db only when no parent
        ' was given.
        If IsNothing(Parent) Then
            Parent = New CSprawa(Db)
            Parent.Fill(lObjRow("IdSprawy"))
        End If
        mvarNazwaPliku = lObjRow("NazwaPliku")
        mvarUser = New CUser(Db)
        mvarUser.Fill(lObjRow("IdUser"))
        UniId = lObjRow("UniId")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set before an insert or update, since its Id becomes IdSprawy.
                lObjCmd.Parameters.Add(New SqlParameter("@IdSprawy", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@NazwaPliku", mvarNazwaPliku))
                lObjCmd.Parameters.Add(New SqlParameter("@IdUser", MvarUser.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult Then
                    ' UniId has to be set before CopyFile because FileNameAndPath embeds it;
                    ' objects that already have an Id, or carry the IMPORT_FROM_LAST_YEAR tag,
                    ' keep the UniId they have.
                    If (Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR") Then UniId = GetNewMaxId("UniId", "")
                End If
                ' The copy runs on every insert whatever the Id or Tag. A failed copy returns a
                ' false CRet carrying the exception message and the target path.
                If lRet.BResult Then lRet = CopyFile(SrcFile)
        End Select
        Return lRet
    End Function

    Private Function CopyFile(lStrSrcFileNameAndPath As String) As CRet
        Dim lRet As New CRet
        Try
            ' Overwrite is True, so an existing file with the same target name is replaced.
            File.Copy(lStrSrcFileNameAndPath, FileNameAndPath, True)
        Catch ex As Exception
            Return New CRet(False, ex.Message & vbCrLf & "Nie można skopiować pliku do katalogu: " & FileNameAndPath)
        End Try

        Return lRet
    End Function


    Friend Property NazwaPliku As String
        Get
            NazwaPliku = mvarNazwaPliku
        End Get
        Set(value As String)
            mvarNazwaPliku = value
        End Set
    End Property

    Friend ReadOnly Property User() As CUser
        Get
            Return mvarUser
        End Get
    End Property

    ''' <summary>
    ''' Setting the source path also sets NazwaPliku and Nazwa from PVGetFileNameFromPatch, so
    ''' SrcFile must be assigned before a new document is saved.
    ''' </summary>
    Friend Property SrcFile() As String
        Get
            SrcFile = mvarSrcFile
        End Get
        Set(value As String)
            mvarSrcFile = value
            NazwaPliku = PVGetFileNameFromPatch(mvarSrcFile)
            Nazwa = NazwaPliku
        End Set
    End Property

    Friend ReadOnly Property FileNameAndPath() As String
        Get
            Dim lStrRet As String = ""
            lStrRet = CType(Parent, CSprawa).KatalogPlikow & "\" & CType(Parent, CSprawa).UniId & "_" & UniId & "_" & NazwaPliku
            Return lStrRet
        End Get
    End Property


End Class
