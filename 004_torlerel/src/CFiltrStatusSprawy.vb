''' <summary>
''' A single condition on a case-status field. When enabled, it appends FieldName = the numeric
''' status value directly to the WHERE items, without a parameter, and describes itself through
''' CSprawa.StatusAsTekst. When off, it adds nothing and returns an empty string.
''' </summary>
Public Class CFiltrStatusSprawy
  Inherits CBaseFiltrItem

  Public Sub New(ByVal lStrFieldName As String)
    MyBase.New(lStrFieldName)
  End Sub

  Public Property Value() As CSprawa.eStatus
    Get
      Return Me.mvarValue
    End Get
    Set(ByVal Value As CSprawa.eStatus)
      Me.mvarValue = Value
    End Set
  End Property

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Is Then
      lObjSqlCommand.WhereItems.Add(Me.FieldName & " = " & Me.Value)
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""
    If Me.Is Then lStrText = "Status: " & CSprawa.StatusAsTekst(Value)

    Return lStrText
  End Function

  ''' <summary>
  ''' The default of open matches the value CFiltrSprawy presets.
  ''' </summary>
  Private mvarValue As CSprawa.eStatus = CSprawa.eStatus.Otwarta
End Class
