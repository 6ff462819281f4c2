''' <summary>
''' Persists an item in tbKluczePodzialoweKosztow that owns a child collection, Skladniki, which is
''' loaded lazily on first access. On delete, BeforeUpdate clears the children and saves them before
''' the row itself is removed. On insert and update, AfterUpdate saves the children after the row is
''' written, with Parent reset to this object so they bind its Id.
''' </summary>
Public Class CKluczPodzialowyKosztow
  Inherits CBaseDbObjectItem

  Private mvarSkladniki As CSkladnikiKluczaPodzialowegoKosztow

  Friend Sub New()
    mvarSkladniki = New CSkladnikiKluczaPodzialowegoKosztow(Me)
  End Sub
  ''' <summary>
  ''' MyClass.New already built a collection before Db was set. It is rebuilt here, replacing the
  ''' first one, after the database is assigned.
  ''' </summary>
  Public Sub New(lObjDb As CDb)
    MyClass.New()
    Db = lObjDb
    mvarSkladniki = New CSkladnikiKluczaPodzialowegoKosztow(Me)
  End Sub

  Friend Sub New(lInt32Id As Integer)
    MyClass.New()
    If lInt32Id > 0 Then
      Fill(lInt32Id)
    End If
  End Sub

  Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
    MyBase.FillObjectFromDb(lObjRow)
    ' A fresh, unfilled collection replaces the old one, so the next Skladniki access loads the
    ' children belonging to the row just read.
    mvarSkladniki = New CSkladnikiKluczaPodzialowegoKosztow(Me)
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbKluczePodzialoweKosztow"
  End Function

  Protected Overrides Function InnerName() As String
    Return "CKluczPodzialowyKosztow"
  End Function

  Public Overrides Function FriendName() As String
    Return "Klucz podziałowy kosztów: " & Nazwa
  End Function

  Protected Overrides Function BeforeUpdate(ByVal e As torlerel.CBaseDbObject.SqlCommandType) As torlerel.CRet
    BeforeUpdate = New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeDelete
        If BeforeUpdate.BResult Then
          ' Clearing and saving through Skladniki also fills the collection first if needed. The
          ' result of that save becomes the value returned to the caller.
          Skladniki.Clear()
          BeforeUpdate = Skladniki.Save()
        End If
      Case Else

    End Select

    Return BeforeUpdate
  End Function

  Protected Overrides Function AfterUpdate(ByVal e As torlerel.CBaseDbObject.SqlCommandType) As torlerel.CRet
    AfterUpdate = New CRet
    Select Case e
      Case SqlCommandType.SqlCommandTypeUpdate, SqlCommandType.SqlCommandTypeInsert
        If AfterUpdate.BResult Then
          ' Saves when there is anything to write or remove. For example, after all three children
          ' are removed, Count is 0 but DeletedItems.Count is 3, so the save still runs.
          If Skladniki.Count > 0 Or Skladniki.DeletedItems.Count > 0 Then
            ' Reassigned so every child's SetSqlParams reads this object's Id, which is available
            ' once the insert has run.
            Skladniki.Parent = Me
            AfterUpdate = Skladniki.Save()
          End If
        End If
      Case Else

    End Select

    Return AfterUpdate
  End Function

  Friend Property Skladniki As CSkladnikiKluczaPodzialowegoKosztow
    Get
      ' Fills from the database on first read only; later reads return the same instance.
      If Not mvarSkladniki.Filled Then
        mvarSkladniki.FillCollection()
      End If
      Return mvarSkladniki
    End Get
    Set(value As CSkladnikiKluczaPodzialowegoKosztow)
      mvarSkladniki = value
      ' Whoever assigns a new collection gets its Parent pointed back to this object.
      mvarSkladniki.Parent = Me
    End Set
  End Property

End Class
