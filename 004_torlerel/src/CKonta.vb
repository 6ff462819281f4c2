' Loads top-level accounts from tbKonta: the WHERE clause keeps only rows whose IdParent is NULL,
' sorted by NrKontaValue, and each loaded id or XML element becomes a CKonto attached to the given
' parent.
Imports System.Xml

Public Class CKonta
  Inherits CBaseDbCollection

  ''' <summary>
  ''' Friend, so only code in this assembly can create the collection.
  ''' </summary>
  Friend Sub New()
  End Sub

  Protected Overrides ReadOnly Property ParentFieldName() As String
    Get
      ParentFieldName = "IdParent"
    End Get
  End Property

  Protected Overrides ReadOnly Property SqlWhere() As String
    Get
      SqlWhere = ParentFieldName & " IS NULL"
    End Get
  End Property

  Protected Overrides Function TableName() As String
    TableName = "tbKonta"
  End Function

  Protected Overrides Function InnerName() As String
    InnerName = "Konta"
  End Function

  Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
    GetDbObjectItem = New CKonto(lIntId, 0, lObjParent)
  End Function

  Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
    Dim lObjKonto As New CKonto(0, 0, lObjParent)
    lObjKonto.FillObjectFromXml(lObjXmlElement)
    GetDbObjectItem = lObjKonto
  End Function

  Protected Overrides Function OrderBy() As String
    OrderBy = "ORDER BY NrKontaValue"
  End Function

End Class
