''' <summary>
''' Wraps one date-range filter on tbGlosowania.Data. It is created switched off, so a new instance
''' adds no condition until Data.Is is set; both SQL and text come from that sub-filter.
''' </summary>
Public NotInheritable Class CFiltrGlosowania
  Inherits CBaseFiltr

  Private mvarData As CFiltrDataOdDo

  Public Sub New(ByVal lDataOd As Date, ByVal lDataDo As Date)
    mvarData = New CFiltrDataOdDo("tbGlosowania.Data", lDataOd, lDataDo)
    mvarData.Is = False
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Data.Is Then
      Me.Data.UpdateSqlCommand(lObjSqlCommand)
    End If
  End Sub


  Public Overrides Function ToText() As String
    Dim strRet As String = ""
    If Me.Data.Is Then
      strRet = strRet & Me.Data.ToText & vbLf & vbCr
    End If
    Return strRet
  End Function

  Public Property Data() As CFiltrDataOdDo
    Get
      Return mvarData
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      mvarData = Value
    End Set
  End Property
  ''' <summary>
  ''' Follows Data.Is. Assigning Is only changes the base value and has no effect on what this
  ''' getter returns.
  ''' </summary>
  Public Overloads Overrides Property [Is]() As Boolean
    Get
      Dim blnRet As Boolean = False
      If mvarData.Is Then blnRet = True
      Return blnRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property
End Class
