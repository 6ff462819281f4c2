''' <summary>
''' Filter for a field that is expected to hold only 0 or 1; Value is the number compared against.
''' </summary>
Public Class CFiltr01Value
  'umożliwia stworzenie filtra typu o ile za takiego uznamy coś co zwraca
  'tylko 0 lub 1
  Inherits CBaseFiltrItem

  Private mvarValue As Integer = 0

  Public Sub New(ByVal lStrFieldName As String)
    MyBase.New(lStrFieldName)
  End Sub

  Public Property Value() As Integer
    Get
      Return mvarValue
    End Get
    Set(ByVal Value As Integer)
      mvarValue = Value
    End Set
  End Property

  ''' <summary>
  ''' Adds the condition only while the filter is switched on; otherwise the command is left
  ''' unchanged.
  ''' </summary>
  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Is Then
      lObjSqlCommand.WhereItems.Add(Me.FieldName & " = @Value01")
      lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Value01", Value))
    End If
  End Sub
End Class
