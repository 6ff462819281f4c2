''' <summary>
''' Maps one row of tbDokumentyKsefDokST to an object that holds an NrKsef string tied to a parent
''' CDokumentST. CDokumentyKsefDokST loads these rows as a child collection of a CDokumentST. The
''' item supplies its table name, column list and command parameters to the persistence logic in
''' CBaseDbObject, and when it is loaded it resolves its parent from the row. The collection builds
''' each item from an id or an XML element and hands it the collection's parent, so the item reuses
''' that parent instead of loading it again.
''' </summary>
Public Class CDokumentKsefDokST
    Inherits CBaseDbObject
    Public NrKsef As String

    ''' <summary>
    ''' Every public and friend constructor chains here, so a new record starts with an empty NrKsef
    ''' rather than Nothing.
    ''' </summary>
    Private Sub New()
        NrKsef = ""
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or less skips Fill, which leaves an unsaved object that has only its parent
    ''' set.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokumentyKsefDokST"
    End Function
    Public Overrides Function FriendName() As String
        Return "Dokument Ksef zbycia ST"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentuST")
        lTbFields.Add("NrKsef")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' The foreign key is taken from Parent.Id because the object stores no field of
                ' its own for it, so Parent must be set before an insert or update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuST", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKsef", NrKsef))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent is reloaded only when it is missing or points at a different document. Items
        ' built by the collection already carry the matching parent, so no second load happens for
        ' them.
        If IsNothing(Parent) OrElse Parent.Id <> lObjRow("IdDokumentuST") Then
            Parent = New CDokumentST(Db)
            Parent.Fill(CInt(lObjRow("IdDokumentuST")))
        End If
        NrKsef = CStr(lObjRow("NrKsef"))
    End Sub
End Class

Public Class CDokumentyKsefDokST
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CDokumentST)
        MyBase.New(lObjParent)
    End Sub
    ''' <summary>
    ''' This is the foreign key column the base collection uses to pick the rows that belong to its
    ''' parent document.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuST"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbDokumentyKsefDokST"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjBaseDbObject As CBaseDbObject
        lObjBaseDbObject = New CDokumentKsefDokST(lObjParent)
        lObjBaseDbObject.Fill(lIntId)
        Return lObjBaseDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDokumentKsefDokST As CDokumentKsefDokST
        lObjDokumentKsefDokST = New CDokumentKsefDokST(lObjParent)
        lObjDokumentKsefDokST.FillObjectFromXml(lObjXmlElement)
        Return lObjDokumentKsefDokST
    End Function
End Class
