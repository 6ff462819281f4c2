Public Class CFiltrTypFormularza
  ' KONSTRUKCJA
  Inherits CBaseFiltrItem

  Public Sub New()
    MyBase.New("tbFormularze.Typ")
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Is() Then
      lObjSqlCommand.WhereItems.Add(Me.FieldName() & " = @Typ")
      lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Typ", Me.mvarTyp))
    End If
  End Sub

  Friend Property Typ() As CBaseFormularz.eTyp
    Get
      Return Me.mvarTyp
    End Get
    Set(ByVal Value As CBaseFormularz.eTyp)
      Me.mvarTyp = Value
    End Set
  End Property

  ''' <summary>
  ''' Vat7 applies until a caller sets Typ.
  ''' </summary>
  Private mvarTyp As CBaseFormularz.eTyp = CBaseFormularz.eTyp.Vat7

  Public Overrides Function ToText() As String
    Dim lStrText As String
    lStrText = ""
    If Me.Is() Then
      lStrText = "Typ formularza: " & CBaseFormularz.TypAsString(Me.mvarTyp)
    End If
    Return lStrText
  End Function
End Class
