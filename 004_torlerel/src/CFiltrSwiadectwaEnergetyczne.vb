''' <summary>
''' Filters energy certificates by number, issue and expiry dates, and by estate, building, unit,
''' property and unit type. The field names carry the aliases SE, L and B, so the query this filter
''' is applied to must define those aliases. The constructor builds every child but switches none
''' on, leaving each at its own default state. UpdateSqlCommand, ToText and Is all go over the same
''' eight children, each acting only on the enabled ones.
''' </summary>
Public NotInheritable Class CFiltrSwiadectwaEnergetyczne
  Inherits CBaseFiltr

  Public Sub New(ByVal lData As Date)
    MyBase.New()

    Me.Osiedle = New CFiltrDbObject("B.IdOsiedla", New COsiedle, "Osiedle", "B_IdOsiedla")
    Me.Budynek = New CFiltrDbObject("L.IdBudynku", New CBudynek, "Budynek", "L_IdBudynku")
    ' The unit filter gets no prototype object, unlike the other location filters.
    Me.Lokal = New CFiltrDbObject("SE.IdLokalu", Nothing, "Lokal", "SE_IdLokalu")
    Me.Nieruchomosc = New CFiltrDbObject("B.IdNieruchomosci", New CNieruchomosc, "Nieruchomość", "B_IdNieruchomosci")
    Me.TypLokalu = New CFiltrDbObject("L.IdTypuLokalu", New CTypLokalu, "Rodzaj lokalu", "L_IdTypuLokalu")

    ' Both date children start from the single date passed in, and neither is enabled here.
    Me.DataWystawienia = New CFiltrDataOdDo("SE.DataWystawienia", lData)
    Me.DataWaznosci = New CFiltrDataOdDo("SE.DataWaznosci", lData)
    Me.NumerSwiadectwa = New CFiltrStringLike("SE.NumerSwiadectwa")

  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.DataWystawienia.Is Then Me.DataWystawienia.UpdateSqlCommand(lObjSqlCommand)
    If Me.DataWaznosci.Is Then Me.DataWaznosci.UpdateSqlCommand(lObjSqlCommand)
    If Me.NumerSwiadectwa.Is Then Me.NumerSwiadectwa.UpdateSqlCommand(lObjSqlCommand)
    If Me.Osiedle.Is Then Me.Osiedle.UpdateSqlCommand(lObjSqlCommand)
    If Me.Budynek.Is Then Me.Budynek.UpdateSqlCommand(lObjSqlCommand)
    If Me.Lokal.Is Then Me.Lokal.UpdateSqlCommand(lObjSqlCommand)
    If Me.Nieruchomosc.Is Then Me.Nieruchomosc.UpdateSqlCommand(lObjSqlCommand)
    If Me.TypLokalu.Is Then Me.TypLokalu.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      ' True when any of the eight children is on; the base flag written by the setter does not
      ' count.
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.NumerSwiadectwa.Is Then lBooRet = True
      If Me.DataWystawienia.Is Then lBooRet = True
      If Me.DataWaznosci.Is Then lBooRet = True

      If Me.Osiedle.Is Then lBooRet = True
      If Me.Budynek.Is Then lBooRet = True
      If Me.Lokal.Is Then lBooRet = True
      If Me.Nieruchomosc.Is Then lBooRet = True
      If Me.TypLokalu.Is Then lBooRet = True

      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""

    ' The text puts the certificate number first, while the SQL above adds it after the two dates.
    If Me.NumerSwiadectwa.Is Then lStrText = lStrText & Me.NumerSwiadectwa.ToText & vbLf & vbCr
    If Me.DataWystawienia.Is Then lStrText = lStrText & Me.DataWystawienia.ToText & vbLf & vbCr
    If Me.DataWaznosci.Is Then lStrText = lStrText & Me.DataWaznosci.ToText & vbLf & vbCr
    If Me.Osiedle.Is Then lStrText = lStrText & Me.Osiedle.ToText & vbLf & vbCr
    If Me.Budynek.Is Then lStrText = lStrText & Me.Budynek.ToText & vbLf & vbCr
    If Me.Lokal.Is Then lStrText = lStrText & Me.Lokal.ToText & vbLf & vbCr
    If Me.Nieruchomosc.Is Then lStrText = lStrText & Me.Nieruchomosc.ToText & vbLf & vbCr
    If Me.TypLokalu.Is Then lStrText = lStrText & Me.TypLokalu.ToText & vbLf & vbCr

    Return lStrText
  End Function

  'filtry
  Public Osiedle As CFiltrDbObject
  Public Budynek As CFiltrDbObject
  Public Lokal As CFiltrDbObject
  Public Nieruchomosc As CFiltrDbObject
  Public TypLokalu As CFiltrDbObject
  Public DataWystawienia As CFiltrDataOdDo
  Public DataWaznosci As CFiltrDataOdDo
  Public NumerSwiadectwa As CFiltrStringLike

End Class
