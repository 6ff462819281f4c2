''' <summary>
''' Maps three kinds of database rows to objects on the CBaseDbCollection and CBaseDbObject pattern.
''' Each collection names a table and a parent key column and builds its items either by id or from
''' XML. Each item lists its SQL fields, binds parameters on insert or update, and rebuilds its
''' references when filled from a row. Account and register rows sit under a CZalacznikRaportuKs
''' through IdZalacznika, while attachments sit under a CRaportKs through IdRaportuKs and are
''' sorted. An item stores only an account number or a register symbol and, on each fill, reloads
''' the full CKonto or CRejestrDokumentow by that key.
''' </summary>
Public Class CKontaZalacznikaRaportuKs
  Inherits CBaseDbCollection

  Friend Sub New(lObjParent As CZalacznikRaportuKs)
    MyBase.New(lObjParent)
  End Sub

#Region "Overrides"

  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      Return "IdZalacznika"
    End Get
  End Property

  Protected Overrides Function TableName() As String
    Return "tbKontaZalacznikowRaportowKs"
  End Function

  ''' <summary>
  ''' The parent is set before Fill, so FillObjectFromDb, which loads an attachment only when Parent
  ''' is Nothing, keeps this parent instead of loading it again.
  ''' </summary>
  Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As CBaseDbObject = New CKontoZalacznikaRaportuKs(lObjParent)
    lObj.Fill(lIntId)
    Return lObj
  End Function

  Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As New CKontoZalacznikaRaportuKs(lObjParent)
    lObj.FillObjectFromXml(lObjXmlElement)
    Return lObj
  End Function

#End Region

  ''' <summary>
  ''' Scans the loaded items in order and compares Konto.NrKonta with the given number. It returns
  ''' the first match or Nothing, so when numbers repeat, only the first is ever found.
  ''' </summary>
  Public Function ItemByNrKonta(lNrKonta As String) As CKontoZalacznikaRaportuKs
    For Each lObj As CKontoZalacznikaRaportuKs In Me
      If lObj.Konto.NrKonta = lNrKonta Then Return lObj
    Next
    Return Nothing
  End Function
  ''' <summary>
  ''' Uses the same scan as ItemByNrKonta but reports only whether a match exists.
  ''' </summary>
  Public Function Exist(lNrKonta As String) As Boolean
    For Each lObj As CKontoZalacznikaRaportuKs In Me
      If lObj.Konto.NrKonta = lNrKonta Then Return True
    Next
    Return False
  End Function
End Class

Public Class CKontoZalacznikaRaportuKs
  Inherits CBaseDbObject

  ''' <summary>
  ''' Only NrKonta from this account is written to the row, so Konto must be set before an insert or
  ''' update.
  ''' </summary>
  Public Konto As CKonto = Nothing

#Region "Constructors"

  Friend Sub New()
  End Sub

  Public Sub New(lObjDb As CDb)
    Me.New()
    Db = lObjDb
  End Sub

  Friend Sub New(lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
  End Sub

  ''' <summary>
  ''' An id of 0 or less skips Fill and leaves Konto as Nothing.
  ''' </summary>
  Friend Sub New(lInt32Id As Int32)
    Me.New()
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

#End Region

#Region "Overrides"

  Protected Overrides Function TableName() As String
    Return "tbKontaZalacznikowRaportowKs"
  End Function

  ''' <summary>
  ''' Adds the parent key and the account number to the base columns; the names match the parameters
  ''' bound in SetSqlParams.
  ''' </summary>
  Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdZalacznika")
    lTbFields.Add("NrKonta")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZalacznika", Parent.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", Konto.NrKonta))
    End Select
  End Sub

  ''' <summary>
  ''' When there is no parent, one is built from Db and filled from IdZalacznika. Konto is recreated
  ''' on every fill by looking up the stored NrKonta rather than an id.
  ''' </summary>
  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    If IsNothing(Parent) Then
      Parent = New CZalacznikRaportuKs(Db)
      Parent.Fill(CType(lObjRow("IdZalacznika"), Int32))
    End If
    Konto = New CKonto(Db)
    Konto.FillByField("NrKonta", CType(lObjRow("NrKonta"), String))
  End Sub

#End Region

End Class

Public Class CRaportKsFormatTools
  Public DefaultColors As Boolean = True
  Public DefaultSections As Boolean = True
End Class

Public Class CRejestryZalacznikaRaportuKs
  Inherits CBaseDbCollection

  Friend Sub New(lObjParent As CZalacznikRaportuKs)
    MyBase.New(lObjParent)
  End Sub

#Region "Overrides"

  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      Return "IdZalacznika"
    End Get
  End Property

  Protected Overrides Function TableName() As String
    Return "tbRejestryZalacznikowRaportowKs"
  End Function

  Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As CBaseDbObject = New CRejestrZalacznikaRaportuKs(lObjParent)
    lObj.Fill(lIntId)
    Return lObj
  End Function

  Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As New CRejestrZalacznikaRaportuKs(lObjParent)
    lObj.FillObjectFromXml(lObjXmlElement)
    Return lObj
  End Function

#End Region

End Class

Public Class CRejestrZalacznikaRaportuKs
  Inherits CBaseDbObject

  ''' <summary>
  ''' Only Symbol from this register is saved, into SymbolRejestru, so RejestrDokumentow must be set
  ''' before an insert or update.
  ''' </summary>
  Public RejestrDokumentow As CRejestrDokumentow = Nothing

#Region "Constructors"

  Friend Sub New()
  End Sub

  Public Sub New(lObjDb As CDb)
    Me.New()
    Db = lObjDb
  End Sub

  Friend Sub New(lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
  End Sub

  Friend Sub New(lInt32Id As Int32)
    Me.New()
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
    Me.New()
    Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

#End Region

#Region "Overrides"

  Protected Overrides Function TableName() As String
    Return "tbRejestryZalacznikowRaportowKs"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdZalacznika")
    lTbFields.Add("SymbolRejestru")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZalacznika", Parent.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SymbolRejestru", RejestrDokumentow.Symbol))
    End Select
  End Sub

  ''' <summary>
  ''' Works like the account item: a parent is loaded only when it is missing, and the register is
  ''' found by matching Symbol against SymbolRejestru.
  ''' </summary>
  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    If IsNothing(Parent) Then
      Parent = New CZalacznikRaportuKs(Db)
      Parent.Fill(CType(lObjRow("IdZalacznika"), Int32))
    End If
    RejestrDokumentow = New CRejestrDokumentow(Db)
    RejestrDokumentow.FillByField("Symbol", CType(lObjRow("SymbolRejestru"), String))
  End Sub

#End Region

End Class

Public Class CZalacznikiRaportuKs
  Inherits CBaseDbCollection

  Friend Sub New(lObjParent As CRaportKs)
    MyBase.New(lObjParent)
  End Sub

#Region "Overrides"

  ''' <summary>
  ''' Attachments link to the report through IdRaportuKs, whereas account and register rows use
  ''' IdZalacznika.
  ''' </summary>
  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      Return "IdRaportuKs"
    End Get
  End Property

  ''' <summary>
  ''' Sort decides the order and Id breaks ties, so Sort 1 with Id 9 comes before Sort 2 with Id 3,
  ''' and two rows with Sort 1 follow Id order.
  ''' </summary>
  Protected Overrides Function OrderBy() As String
    Return "ORDER BY Sort, Id"
  End Function

  Protected Overrides Function TableName() As String
    Return "tbZalacznikiRaportowKs"
  End Function

  Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As CBaseDbObject = New CZalacznikRaportuKs(lObjParent)
    lObj.Fill(lIntId)
    Return lObj
  End Function

  Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObj As New CZalacznikRaportuKs(lObjParent)
    lObj.FillObjectFromXml(lObjXmlElement)
    Return lObj
  End Function

#End Region

End Class
