' Represents one file attached to a contract (CUmowa) as a row of tbDokumentyUmow, linked to it
' through IdUmowy. Assigning SrcFile fixes the stored file name and the display name. When a new
' record is inserted, BeforeUpdate assigns UniId and then copies the source file into the
' contract's file folder, at the path given by FileNameAndPath. Unlike the case document, it
' stores no user column.
Imports System.IO
Imports System.Data.SqlClient

Public Class CDokumentUmowy
    Inherits CBaseDbObjectItem

#Region "Variables"
    Private mvarNazwaPliku As String = ""
    Private mvarSrcFile As String = ""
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
    ''' Parent is assigned before Fill so FillObjectFromDb keeps it rather than loading a contract
    ''' from IdUmowy.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyUmow"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Dokument umowy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdUmowy")
        lTbFields.Add("NazwaPliku")
        lTbFields.Add("UniId")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A contract is loaded by IdUmowy through this object's Db only when the object has no
        ' parent yet.
        If IsNothing(Parent) Then
            Parent = New CUmowa(Db)
            Parent.Fill(lObjRow("IdUmowy"))
        End If
        mvarNazwaPliku = lObjRow("NazwaPliku")
        UniId = lObjRow("UniId")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent.Id supplies IdUmowy, so Parent has to be set before saving.
                lObjCmd.Parameters.Add(New SqlParameter("@IdUmowy", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@NazwaPliku", mvarNazwaPliku))
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                'Ustalamy numer unikalny
                If lRet.BResult Then
                    ' Both steps share the same condition: objects that already have an Id, or
                    ' carry the IMPORT_FROM_LAST_YEAR tag, keep their UniId and get no file copy.
                    If (Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR") Then UniId = GetNewMaxId("UniId", "")
                End If

                If lRet.BResult Then
                    ' UniId is assigned in the step above first because the copy target name
                    ' includes it; a failed copy returns false with the message and target path.
                    If (Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR") Then lRet = CopyFile(SrcFile)
                End If
        End Select
        Return lRet
    End Function

    Private Function CopyFile(lStrSrcFileNameAndPath As String) As CRet
        Dim lRet As New CRet
        Try
            ' Overwrite is True, so a file already at the target path is replaced.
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
            lStrRet = CType(Parent, CUmowa).KatalogPlikow & "\" & CType(Parent, CUmowa).UniId & "_" & UniId & "_" & NazwaPliku
            Return lStrRet
        End Get
    End Property

End Class
