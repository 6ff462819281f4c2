''' <summary>
''' Represents an accounting document line in tbPozycjeDokumentow, which holds a description and a
''' child collection of ledger entries. The entries load lazily through the Zapisy property, so
''' saving, deleting and summing all pull them in on first use. After the line is inserted or
''' updated, AfterUpdate saves the entries against this line. BeforeUpdate empties them and saves
''' them before the line is deleted. The line also round-trips through XML, with its parent document
''' referenced by IdDokumentu.
''' </summary>
Public Class CPozycjaDokumentu
    Inherits CBaseDbObject
    ''' <summary>
    ''' The field initializer builds the collection before Db is assigned. The Db constructor and
    ''' FillObjectFromDb replace it with a fresh, unfilled collection once Db is set or a row has
    ''' been loaded.
    ''' </summary>
    Private mvarZapisy As CZapisyKsiegoweDokumentu = New CZapisyKsiegoweDokumentu(Me)
    Private mvarOpis As String = ""
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        mvarZapisy = New CZapisyKsiegoweDokumentu(Me)

    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' The entries' ids are rolled back together with the line's own id.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        Zapisy.RollbackId()
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentow"
    End Function
    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent document is loaded only when no parent was supplied to the constructor.
        If IsNothing(Parent) Then
            Parent = New CDokumentKsiegowy(Db)
            Parent.Fill(lObjRow("IdDokumentu"))
        End If
        mvarOpis = lObjRow("Opis")
        ' The entries are not read here. The new collection is filled the first time Zapisy is
        ' read.
        mvarZapisy = New CZapisyKsiegoweDokumentu(Me)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentu", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Opis", mvarOpis))
        End Select
    End Sub
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentu")
        lTbFields.Add("Opis")
    End Sub
    Public Overrides Sub FillObjectFromXml(lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        ' The IdDokumentu and Opis elements must be present. The id text is parsed as Long and
        ' then narrowed to Integer, so a value outside the Int32 range throws.
        If IsNothing(Parent) Then Parent = New CDokumentKsiegowy(CInt(CLng(lObjXmlElement.Item("IdDokumentu").InnerText)))
        mvarOpis = lObjXmlElement.Item("Opis").InnerText
    End Sub
    Protected Overrides Sub SetXmlNode(lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        ' Parent.Id is written, so a parent must be assigned before the line is serialized.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdDokumentu", CStr(Parent.Id)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Opis", mvarOpis))
    End Sub
    ''' <summary>
    ''' Before the line is deleted, the entries are loaded through Zapisy, removed from the
    ''' collection and saved. Their deletion is therefore issued before the line's own row is
    ''' removed.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult = True Then
                    Zapisy.Clear()
                    lObjRet = Zapisy.Save
                End If
        End Select
        Return lObjRet
    End Function
    ''' <summary>
    ''' After an insert or update, the entries are saved only when some exist or some are marked
    ''' deleted. Parent is reassigned first so that the entries carry this line as parent. When more
    ''' than one entry exists, the first entry is saved once more after the collection succeeds.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult = True Then
                    If Zapisy.Count > 0 Or Zapisy.DeletedItems.Count > 0 Then
                        Zapisy.Parent = Me
                        lObjRet = Zapisy.Save
                        If lObjRet.BResult = True Then
                            If Zapisy.Count > 1 Then
                                lObjRet = Zapisy.Item(0).Save()
                            End If
                        End If
                    End If
                End If
        End Select
        Return lObjRet
    End Function
    Public Property Opis As String
        Get
            Return mvarOpis
        End Get
        Set(value As String)
            ' Descriptions are cut to their first 150 characters.
            mvarOpis = Left(value, 150)
        End Set
    End Property
    Public Property Zapisy As CZapisyKsiegoweDokumentu
        Get
            ' The collection is filled once, on first access, and reused until it is replaced.
            If mvarZapisy.Filled() = False Then _
                mvarZapisy.FillCollection(False)
            Return mvarZapisy
        End Get
        Set(value As CZapisyKsiegoweDokumentu)
            ' An assigned collection is re-parented to this line, so it saves against this line.
            mvarZapisy = value
            mvarZapisy.Parent = Me
        End Set
    End Property
    ''' <summary>
    ''' Sums the debit amounts of all entries. A line with no entries gives 0.
    ''' </summary>
    Public ReadOnly Property SumaWn As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lObjZapis As CZapisKsiegowy = Nothing
            ' This reads the Zapisy property, so the entries are loaded on first use before they
            ' are summed.
            For Each lObjZapis In Zapisy
                lRet = lRet + lObjZapis.KwotaWn
            Next
            Return lRet
        End Get
    End Property
    ''' <summary>
    ''' Sums the credit amounts in the same way as SumaWn, and reading it also triggers the lazy
    ''' load.
    ''' </summary>
    Public ReadOnly Property SumaMa As Decimal
        Get
            Dim lRet As Decimal = 0
            Dim lObjZapis As CZapisKsiegowy = Nothing
            For Each lObjZapis In Zapisy
                lRet = lRet + lObjZapis.KwotaMa
            Next
            Return lRet
        End Get
    End Property
End Class
