''' <summary>
''' Combines a period filter on tbFormularze.IdOkresu with a form-type filter. Both are switched on
''' by the constructor, and SQL and text are delegated to whichever of them is enabled.
''' </summary>
Public Class CFiltrFormularze
  Inherits CBaseFiltr

  Private mvarOkresKsiegowy As CFiltrOkres
  Private mvarTyp As CFiltrTypFormularza

  ''' <summary>
  ''' lTyp is stored in the type sub-filter before it is enabled, so the first query is already
  ''' limited to that type.
  ''' </summary>
  Public Sub New(ByVal lObjOkres As COkres, ByVal lTyp As CBaseFormularz.eTyp)
    mvarOkresKsiegowy = New CFiltrOkres("tbFormularze.IdOkresu", lObjOkres)
    mvarOkresKsiegowy.Is = True
    mvarTyp = New CFiltrTypFormularza
    mvarTyp.Typ = lTyp
    mvarTyp.Is = True
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.OkresKsiegowy.Is Then
      Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.Typ.Is Then
      Me.Typ.UpdateSqlCommand(lObjSqlCommand)
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim strRet As String = ""
    If Me.OkresKsiegowy.Is Then
      strRet = strRet & Me.OkresKsiegowy.ToText & vbLf & vbCr
    End If
    If Me.Typ.Is Then
      strRet = strRet & Me.Typ.ToText & vbLf & vbCr
    End If
    Return strRet
  End Function

  Public Property OkresKsiegowy() As CFiltrOkres
    Get
      Return mvarOkresKsiegowy
    End Get
    Set(ByVal Value As CFiltrOkres)
      mvarOkresKsiegowy = Value
    End Set
  End Property

  Public Property Typ() As CFiltrTypFormularza
    Get
      Return mvarTyp
    End Get
    Set(ByVal Value As CFiltrTypFormularza)
      mvarTyp = Value
    End Set
  End Property
  ''' <summary>
  ''' True if either sub-filter is on. The setter writes only the base value, which the getter does
  ''' not read, so setting Is to False does not stop filtering.
  ''' </summary>
  Public Overloads Overrides Property [Is]() As Boolean
    Get
      Dim blnRet As Boolean = False
      If mvarOkresKsiegowy.Is Then blnRet = True
      If mvarTyp.Is Then blnRet = True
      Return blnRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property
End Class
