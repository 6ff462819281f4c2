''' <summary>
''' Filters a user's case assignments by case date, completion, contractor and accepting user. The
''' constructor builds a one-day date range on the given date and enables it. It presets the
''' completion value to No without enabling it. UpdateSqlCommand and ToText then visit the four
''' children in the same order, each only when enabled, and Is is true while any of them is on.
''' </summary>
Public Class CFiltrSprawyUser
  Inherits CBaseFiltr

  Public Sub New(ByVal lData As Date)
    MyBase.New()

    ' Start and end both get lData, so the default range covers that single date.
    Me.mvarData = New CFiltrDataOdDo("tbSprawy.Data", lData, lData)
    Me.mvarData.Is = True


    ' Completion is read from tbOsobySpraw, so the query this filter is applied to must include
    ' that table.
    Me.mvarZalatwiona = New CFiltrYesNo("tbOsobySpraw.Zalatwiona")
    Me.mvarZalatwiona.Value = CApp.YesNo.No

    Me.mvarKontrahent = New CFiltrDbObject("IdKontrahenta", New CPozycjaSlownika, "Kontrahent", "")

    Me.mvarZleceniobiorca = New CFiltrDbObject("tbOsobySpraw.IdZleceniobiorcy", New CUser, "Przyjmujący sprawę", "tbOsobySpraw_IdZleceniobiorcy")
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Data.Is Then Me.Data.UpdateSqlCommand(lObjSqlCommand)
    If Me.Zalatwiona.Is Then Me.Zalatwiona.UpdateSqlCommand(lObjSqlCommand)
    If Me.Kontrahent.Is Then Me.Kontrahent.UpdateSqlCommand(lObjSqlCommand)
    If Me.Zleceniobiorca.Is Then Me.Zleceniobiorca.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""

    ' The empty string literal adds nothing; each line ends with vbLf then vbCr.
    If Me.Data.Is Then lStrText = lStrText & Me.Data.ToText & "" & vbLf & vbCr
    If Me.Zalatwiona.Is Then lStrText = lStrText & Me.Zalatwiona.ToText & "" & vbLf & vbCr
    If Me.Kontrahent.Is Then lStrText = lStrText & Me.Kontrahent.ToText & "" & vbLf & vbCr
    If Me.Zleceniobiorca.Is Then lStrText = lStrText & Me.Zleceniobiorca.ToText & "" & vbLf & vbCr

    Return lStrText
  End Function

  Public Property Data() As CFiltrDataOdDo
    Get
      Return Me.mvarData
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      Me.mvarData = Value
    End Set
  End Property

  Public Property Zalatwiona() As CFiltrYesNo
    Get
      Return Me.mvarZalatwiona
    End Get
    Set(ByVal Value As CFiltrYesNo)
      Me.mvarZalatwiona = Value
    End Set
  End Property

  Friend ReadOnly Property Kontrahent() As CFiltrDbObject
    Get
      Return Me.mvarKontrahent
    End Get
  End Property

  Friend ReadOnly Property Zleceniobiorca() As CFiltrDbObject
    Get
      Return Me.mvarZleceniobiorca
    End Get
  End Property

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      ' True when any of the four children is on.
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.mvarZalatwiona.Is Then lBooRet = True
      If Me.mvarData.Is Then lBooRet = True
      If Me.mvarKontrahent.Is Then lBooRet = True
      If Me.mvarZleceniobiorca.Is Then lBooRet = True
      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      ' Only the base flag is set here; the getter ignores it.
      MyBase.Is = Value
    End Set
  End Property

  Private mvarData As CFiltrDataOdDo
  Private mvarZalatwiona As CFiltrYesNo

  Private mvarKontrahent As CFiltrDbObject

  Private mvarZleceniobiorca As CFiltrDbObject

End Class
