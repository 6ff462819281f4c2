''' <summary>
''' Month entry stored in tbMiesiace on top of CBaseDbObjectItem, whose FriendName prefixes Nazwa
''' with "Miesiąc" and whose Id constructors load the row only for a positive Id, optionally after
''' setting Parent.
''' </summary>
Friend Class CMiesiac
  Inherits CBaseDbObjectItem

  Public Sub New()
  End Sub

  Public Sub New(lObjDb As CDb)
    Me.New()
    Db = lObjDb
  End Sub

  Public Sub New(lInt32Id As Int32)
    Me.New
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Public Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
    Me.New
    Parent = lObjParent
    If lInt32Id > 0 Then Fill(lInt32Id)
  End Sub

  Protected Overrides Function TableName() As String
    Return "tbMiesiace"
  End Function

  Public Overrides Function FriendName() As String
    Return "Miesiąc " & Nazwa
  End Function

End Class
