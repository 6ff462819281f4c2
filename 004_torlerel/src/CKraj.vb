''' <summary>
''' Represents a country row in tbKraje, adding a Kod column to the base item's fields. The base
''' persistence calls SetSqlFields and SetSqlParams to write Kod on insert and update, and
''' FillObjectFromDb to read it back. New objects start with Kod "PL", and CreateDefaultValues seeds
''' a single Polska entry into an empty table.
''' </summary>
Public Class CKraj
  Inherits CBaseDbObjectItem

#Region "Fields"
  Public Kod As String

#End Region

#Region "Constructor"
  Friend Sub New()
    MyBase.New()
    ' Every constructor chains here, so an unsaved object carries "PL" until a Fill replaces it.
    Kod = "PL"
  End Sub
  Public Sub New(ByVal lObjDb As CDb)
    Me.New()
    Db = lObjDb
  End Sub
  '
  ' Create element of type
  Friend Sub New(ByVal lInt32Id As Integer)
    Me.New()
    ' An id of zero or below skips the database read and leaves a new, empty object.
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub
  '
  ' Create element of type
  ' and set its parent
  Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
    Me.New()
    ' First set its parent
    Parent = lObjParent
    ' Then fill its value in Db
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

#End Region

#Region "Internal functions"
  Protected Overrides Function TableName() As String
    TableName = "tbKraje"
  End Function

  Protected Overrides Function InnerName() As String
    InnerName = "CKraj"
  End Function

  Public Overrides Function FriendName() As String
    ' Returns the stored country name, so it stays empty until Nazwa is set or filled.
    FriendName = Nazwa
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("Kod")
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)
    Select Case lCommandType
      Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Kod", Kod))
    End Select
  End Sub

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    Kod = lObjRow("Kod")

  End Sub

#End Region

#Region "Public functions"
  Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
    Dim lItem As CKraj
    Dim lColl As New Collection
    Dim lItemInList As CListItem
    Dim lTlbConcreteItems As DataTable

    CreateDefaultValues = New CRet

    ' Seeds only when the table is empty. The CListItem id is ignored, and only its text becomes
    ' Nazwa.
    lTlbConcreteItems = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
    If lTlbConcreteItems.Rows.Count = 0 Then
      lColl.Add(New CListItem(0, "Polska"))

      For Each lItemInList In lColl
        lItem = New CKraj(lObjDb)
        lItem.Nazwa = lItemInList.Text
        lItem.Kod = "PL"
        lItem.Save()
      Next
    End If

    lItem = Nothing
    lTlbConcreteItems = Nothing
  End Function


#End Region
End Class
