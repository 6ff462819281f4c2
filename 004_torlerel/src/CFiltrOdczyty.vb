''' <summary>
''' Limits queries to a range of reading dates. The constructor builds one date-range child filter
''' on DataOdczytu and switches it on. The SQL, the text and the active state all come from that one
''' child.
''' </summary>
Public Class CFiltrOdczyty
  Inherits CBaseFiltr


  Public Sub New(ByVal lDataOd As DateTime, ByVal lDataDo As DateTime)
    MyBase.New()

    Me.DataOdczytu = New CFiltrDataOdDo("DataOdczytu", lDataOd, lDataDo)
    Me.DataOdczytu.Is = True
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.DataOdczytu.Is Then Me.DataOdczytu.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String
    lStrText = ""
    If Me.DataOdczytu.Is Then lStrText = lStrText & Me.DataOdczytu.ToText()
    Return lStrText
  End Function

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.DataOdczytu.Is Then lBooRet = True
      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      ' The getter above never reads the flag stored here, so only the child's own flag decides
      ' whether this filter is active.
      MyBase.Is = Value
    End Set
  End Property

  Public DataOdczytu As CFiltrDataOdDo

End Class
