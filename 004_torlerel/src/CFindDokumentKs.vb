''' <summary>
''' Carries search criteria: a COkres, an amount, a text and a result DataTable, together with four
''' Boolean flags. The constructor stores the period and sets only IsOkres. The other flags stay
''' False until a caller sets them, because the property setters never touch the flags.
''' </summary>
Public Class CFindDokumentKs

  Private mvarOkres As COkres = Nothing
  Private mvarKwota As Decimal = 0
  Private mvarTekst As String = ""
  ''' <summary>
  ''' Stays Nothing until a caller assigns a table.
  ''' </summary>
  Private mvarDataTable As DataTable = Nothing

  ''' <summary>
  ''' These flags are independent of the values: setting Kwota or Tekst does not set IsKwota or
  ''' IsTekst.
  ''' </summary>
  Friend IsAllEw As Boolean = False
  Friend IsOkres As Boolean = False
  Friend IsKwota As Boolean = False
  Friend IsTekst As Boolean = False

  Public Sub New(lObjOkres As COkres)
    mvarOkres = lObjOkres
    IsOkres = True
  End Sub

  Friend Property Okres() As COkres
    Get
      Return mvarOkres
    End Get
    Set(value As COkres)
      mvarOkres = value
    End Set
  End Property

  Friend Property Kwota() As Decimal
    Get
      Return mvarKwota
    End Get
    Set(value As Decimal)
      mvarKwota = value
    End Set
  End Property

  Friend Property Tekst() As String
    Get
      Return mvarTekst
    End Get
    Set(value As String)
      mvarTekst = value
    End Set
  End Property

  Friend Property DataTable() As DataTable
    Get
      Return mvarDataTable
    End Get
    Set(value As DataTable)
      mvarDataTable = value
    End Set
  End Property

End Class
