''' <summary>
''' Filters transfer-order batches by batch date and by bank. The constructor sets the date range to
''' the whole current month and switches it on; the bank child starts off. UpdateSqlCommand and
''' ToText visit the two children in the same order, each only when its flag is set. Is reports true
''' when either child is on.
''' </summary>
Public NotInheritable Class CFiltrPaczkiPolecenPrzelewu
  Inherits CBaseFiltr

  Public Sub New()
    MyBase.New()

    Me.mvarData = New CFiltrDataOdDo("tbPaczkiPolecenPrzelewu.Data", PVFirstDateOfMonth(Now), PVLastDateOfMonth(Now))
    Me.mvarData.Is = True

    ' The bank condition matches tbBanki.Id through the @IdBanku parameter, and it stays off until
    ' a caller enables it.
    Me.mvarBank = New CFiltrDbObject("tbBanki.Id", New CBank, "Bank", "@IdBanku")
    Me.mvarBank.Is = False
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Data.Is Then Me.Data.UpdateSqlCommand(lObjSqlCommand)
    If Me.Bank.Is Then Me.Bank.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""
    ' The date line ends with vbLf then vbCr before the bank text is appended.
    If Me.Data.Is Then lStrText = lStrText & Me.Data.ToText() & vbLf & vbCr
    If Me.Bank.Is Then lStrText = lStrText & Me.Bank.ToText()

    Return lStrText
  End Function

  Friend Property Data() As CFiltrDataOdDo
    Get
      Return Me.mvarData
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      Me.mvarData = Value
    End Set
  End Property

  Friend Property Bank() As CFiltrDbObject
    Get
      Return Me.mvarBank
    End Get
    Set(ByVal Value As CFiltrDbObject)
      Me.mvarBank = Value
    End Set
  End Property

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.mvarData.Is Then lBooRet = True
      ' Both children are checked, so enabling only the bank still makes the whole filter active.
      If Me.mvarBank.Is Then lBooRet = True
      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      ' Only the base flag is set here; the getter ignores it and reports the children.
      MyBase.Is = Value
    End Set
  End Property

  Private mvarData As CFiltrDataOdDo

  Private mvarBank As CFiltrDbObject

End Class
