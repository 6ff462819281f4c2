''' <summary>
''' Persists a link row in tbSkladnikiKluczyPodzialowychKosztow that joins a parent's Id to a
''' CSkladnik's Id. Constructors set either the database or the parent, and may load a row by Id. On
''' load, a missing parent is created and filled from the row, and the CSkladnik is always reloaded.
''' On insert and update, both Ids are bound from the current objects.
''' </summary>
Public Class CSkladnikKluczaPodzialowegoKosztow
  Inherits CBaseDbObject

  ''' <summary>
  ''' Starts as an empty CSkladnik, so Skladnik is not Nothing before a load.
  ''' </summary>
  Private mvarSkladnik As New CSkladnik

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
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
    MyClass.new()
    Parent = lObjParent
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbSkladnikiKluczyPodzialowychKosztow"
  End Function

  Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
    MyBase.SetSqlFields(lTbFields)
    lTbFields.Add("IdKluczaPodzialowegoKosztow")
    lTbFields.Add("IdSkladnika")
  End Sub

  Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
    MyBase.FillObjectFromDb(lObjRow)

    ' A parent given by the constructor is kept. Only when none was given does the row's own key
    ' id build a new CKluczPodzialowyKosztow.
    If IsNothing(Parent) Then
      Parent = New CKluczPodzialowyKosztow(Db)
      Parent.Fill(lObjRow("IdKluczaPodzialowegoKosztow"))
    End If

    ' Each load replaces the current CSkladnik with a freshly filled one, so any earlier reference
    ' held by a caller is no longer the one stored here.
    mvarSkladnik = New CSkladnik(Db)
    mvarSkladnik.Fill(lObjRow("IdSkladnika"))
  End Sub

  Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
    MyBase.SetSqlParams(lObjCmd, lCommandType)

    Select Case lCommandType
      Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
        ' Parent must be set and already carry its Id. CKluczPodzialowyKosztow.AfterUpdate ensures
        ' this by assigning itself as Parent before saving its children.
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKluczaPodzialowegoKosztow", Parent.Id))
        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))

      Case Else

    End Select

  End Sub


  Public Overrides Function FriendName() As String
    Return "Składnik klucza podziałowego kosztów"
  End Function

  Friend Property Skladnik() As CSkladnik
    Get
      Return mvarSkladnik
    End Get
    Set(ByVal value As CSkladnik)
      mvarSkladnik = value
    End Set
  End Property

End Class
