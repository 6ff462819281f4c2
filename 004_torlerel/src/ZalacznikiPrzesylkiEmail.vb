' Stores attachments of an e-mail message. A collection class loads the rows tied to one message
' through IdPrzesylki. Each item keeps its file name and size in ordinary columns, while the file
' content lives in a separate BinaryData column that is read and written apart from the row.
' Content is written after the base insert or update, and only when it was assigned since loading.
' Reading BinaryData fetches it on demand for saved items. The two ContentType helpers choose a
' MIME type from the file extension.
Imports System.IO
Imports System.Net.Mime
Imports System.Data.SqlClient

Public NotInheritable Class CZalacznikiPrzesylkiEmail
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CPrzesylkaEmail)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPrzesylki"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbZalacznikiPrzesylekEmail"
    End Function

    ''' <summary>
    ''' Creates the item with its parent already set before filling, so FillObjectFromDb does not
    ''' load the message again.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Int32, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjNewItem As CBaseDbObject = New CZalacznikPrzesylkiEmail(lObjParent)
        lObjNewItem.Fill(lIntId)
        Return lObjNewItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim Obj As New CZalacznikPrzesylkiEmail(lObjParent)
        Return Obj
    End Function

End Class

Public NotInheritable Class CZalacznikPrzesylkiEmail
    Inherits CBaseDbObject


    Public FileName As String = ""
    Public FileSize As Int32 = 0
    ''' <summary>
    ''' Holds the file content in memory. It is filled either by the setter or lazily by the getter.
    ''' </summary>
    Private mvarBinaryData As Byte() = Nothing
    ''' <summary>
    ''' Set only by the setter; it tells AfterUpdate whether the content must be written and stops
    ''' the getter from overwriting assigned data with a database read.
    ''' </summary>
    Private mvarBinaryDataChanged As Boolean = False

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZalacznikiPrzesylekEmail"
    End Function

    Public Overrides Function FriendName() As String
        Return "Załącznik przesyłki E-mail"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPrzesylki")
        lTbFields.Add("FileName")
        lTbFields.Add("FileSize")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Me.Parent) Then
            Me.Parent = New CPrzesylkaEmail(Me.Db)
            Me.Parent.Fill(CInt(lObjRow("IdPrzesylki")))
        End If
        Me.FileName = CStr(lObjRow("FileName"))
        ' FileSize comes from its column and is not recomputed from the content.
        Me.FileSize = CInt(lObjRow("FileSize"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdPrzesylki", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@FileName", Me.FileName))
                lObjCmd.Parameters.Add(New SqlParameter("@FileSize", Me.FileSize))
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Runs after the row itself is written. SaveBinaryData is called only when the content was
    ''' assigned, so saving just the name or size leaves the stored content untouched.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    If Me.mvarBinaryDataChanged Then
                        lObjRet = SaveBinaryData("BinaryData", mvarBinaryData)
                    End If
                End If
            Case Else
        End Select
        Return lObjRet
    End Function

    Public Property BinaryData() As Byte()
        Get
            ' A Static local in an instance property is kept per object in VB, so each attachment
            ' remembers whether its own content was loaded. The load is attempted only for a saved
            ' row (Id > 0) with no pending assignment, and a failed load is retried on the next
            ' read.
            Static BinDataLoaded As Boolean = False
            If Not BinDataLoaded And Not mvarBinaryDataChanged And Me.Id > 0 Then
                Dim lObjRet As CRet = Me.LoadBinaryData("BinaryData", mvarBinaryData)
                If lObjRet.BResult Then
                    BinDataLoaded = True
                End If
            End If
            Return mvarBinaryData
        End Get
        Set(ByVal value As Byte())
            ' Assigning also updates FileSize. A 2048-byte array gives 2048, and Nothing gives 0.
            mvarBinaryData = value
            mvarBinaryDataChanged = True
            If Not IsNothing(value) Then
                Me.FileSize = value.Length
            Else
                Me.FileSize = 0
            End If
        End Set
    End Property

    Public Function ContentType() As ContentType
        ' The extension is upper-cased, so "raport.pdf" and "RAPORT.PDF" both map to
        ' application/pdf. Any other or missing extension falls back to application/octet-stream.
        Dim Ext As String = UCase(Path.GetExtension(Me.FileName))
        Select Case Ext
            Case ".PDF"
                ContentType = New ContentType("application/pdf")
            Case Else
                ContentType = New ContentType("application/octet-stream")
        End Select
    End Function

    ''' <summary>
    ''' Uses the same mapping as ContentType, returned as text, so the two must be kept in step.
    ''' </summary>
    Public Function ContentTypeAsString() As String
        Dim Ext As String = UCase(Path.GetExtension(Me.FileName))
        Select Case Ext
            Case ".PDF"
                ContentTypeAsString = "application/pdf"
            Case Else
                ContentTypeAsString = "application/octet-stream"
        End Select
    End Function

End Class
