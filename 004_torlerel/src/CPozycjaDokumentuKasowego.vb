' Represents one line of a cash document: a text and an amount stored under the document's id. It
' can be read from and written to the database or XML. Its parent CDokumentKasowy sums these
' amounts into its total and posts each non-zero line to the ledger. The property setters enforce
' a 150-character text and a non-negative amount.
Imports System.Xml
Imports System.Data.SqlClient
Imports torlerel.CGlobalRefItem
Public Class CPozycjaDokumentuKasowego
    Inherits CBaseDbObject
    Private mvarTresc As String = ""
    Private mvarKwota As Decimal = 0

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowKasowych"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentu")
        lTbFields.Add("Tresc")
        lTbFields.Add("Kwota")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A line loaded without a parent fetches its document, and that document in turn loads its
        ' own cash report.
        If IsNothing(Parent) Then
            Parent = New CDokumentKasowy(Db)
            Parent.Fill(lObjRow("IdDokumentu"))
        End If
        mvarTresc = lObjRow("Tresc")
        mvarKwota = lObjRow("Kwota")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent must already have an Id, which is why the document saves its lines only
                ' after its own row.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentu", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tresc", mvarTresc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Kwota", mvarKwota))
        End Select
    End Sub

    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        If IsNothing(Parent) Then
            ' XML values are written straight to the fields, so the 150-character and
            ' absolute-value rules of the properties do not apply to them.
            Parent = New CDokumentKasowy(CLng(lObjXmlElement("IdDokumentu").InnerText))
        End If
        mvarTresc = lObjXmlElement("Tresc").InnerText
        mvarKwota = lObjXmlElement("Kwota").InnerText
    End Sub

    Protected Overrides Sub SetXmlNode(lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        ' Writes the same three values that FillObjectFromXml reads back.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdDokumentu", Parent.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Tresc", mvarTresc))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Kwota", mvarKwota))
    End Sub

    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        ' No base hook is called; every command type returns a new CRet with nothing done.
        BeforeUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        End Select
    End Function

    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        End Select
    End Function

    Friend Property Tresc() As String
        Get
            Return mvarTresc
        End Get
        Set(ByVal Value As String)
            ' Text longer than 150 characters is cut, not rejected.
            mvarTresc = Microsoft.VisualBasic.Left(Value, 150)
        End Set
    End Property

    Friend Property Kwota() As Decimal
        Get
            Return mvarKwota
        End Get
        Set(ByVal Value As Decimal)
            ' The sign is dropped, so -50.00 is stored as 50.00. The direction of a line comes
            ' from the document type, not from its amount.
            mvarKwota = System.Math.Abs(Value)
        End Set
    End Property

End Class
