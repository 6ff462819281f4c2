''' <summary>
''' Combines a RokMiesiac range on tbDokumenty with an optional CFiltrCechaZapisu on
''' tbZapisy.IdCechyZapisu. Both constructors switch the period part on. The second constructor also
''' stores one CCechaZapisu and enables its sub-filter.
''' </summary>
Public NotInheritable Class CFiltrKartotekaCechy
  Inherits CBaseFiltr

  Private mvarFiltrOkres As CFiltrOkresOdDo
  Private mvarFiltrCecha As New CFiltrCechaZapisu("tbZapisy.IdCechyZapisu")
  Public Sub New(ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
    mvarFiltrOkres = New CFiltrOkresOdDo("tbDokumenty.RokMiesiac", lObjOkresOd, lObjOkresDo)
    mvarFiltrOkres.Is = True
  End Sub

  ''' <summary>
  ''' Runs the two-period constructor first, so the period sub-filter already exists and is enabled
  ''' before the cecha is assigned.
  ''' </summary>
  Public Sub New(ByVal lObjCecha As CCechaZapisu, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
    Me.New(lObjOkresOd, lObjOkresDo)
    mvarFiltrCecha.CechaZapisu = lObjCecha
    mvarFiltrCecha.Is = True
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.FiltrOkres.Is Then
      Me.FiltrOkres.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.FiltrCecha.Is Then
      Me.FiltrCecha.UpdateSqlCommand(lObjSqlCommand)
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim strRet As String = ""
    If Me.FiltrOkres.Is Then
      strRet = strRet & Me.FiltrOkres.ToText & vbLf & vbCr
    End If
    If Me.FiltrCecha.Is Then
      strRet = strRet & FiltrCecha.ToText & vbLf & vbCr
    End If
    Return strRet
  End Function

  Friend Property FiltrOkres() As CFiltrOkresOdDo
    Get
      Return mvarFiltrOkres
    End Get
    Set(ByVal Value As CFiltrOkresOdDo)
      mvarFiltrOkres = Value
    End Set
  End Property

  Friend Property FiltrCecha() As CFiltrCechaZapisu
    Get
      Return mvarFiltrCecha
    End Get
    Set(ByVal Value As CFiltrCechaZapisu)
      mvarFiltrCecha = Value
    End Set

  End Property
  ''' <summary>
  ''' True while either sub-filter is on, which includes every new instance because both
  ''' constructors enable the period part. The setter touches only the base value.
  ''' </summary>
  Public Overloads Overrides Property [Is]() As Boolean
    Get
      Dim blnRet As Boolean = False
      If mvarFiltrCecha.Is Then blnRet = True
      If mvarFiltrOkres.Is Then blnRet = True
      Return blnRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

End Class
