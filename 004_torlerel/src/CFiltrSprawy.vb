''' <summary>
''' Filters cases by entry date, reaction date, case register, status, contractor, and the users who
''' ordered and accepted the case. Each part is a child filter held in a private field. The
''' constructor builds them all from the given date, enables only the entry-date child and presets
''' the status value to open. UpdateSqlCommand and ToText visit the enabled children, though in
''' different orders, and Is is true while any child is on.
''' </summary>
Public Class CFiltrSprawy
  Inherits CBaseFiltr

  Public Sub New(ByVal lData As Date)
    MyBase.New()

    ' Both date children start from the same single date. Only this one is switched on here, so
    ' the other children keep whatever enabled state their own constructors give them.
    Me.mvarData = New CFiltrDataOdDo("Data", lData)
    Me.mvarData.Is = True

    Me.mvarDataReakcji = New CFiltrDataOdDo("DataReakcji", lData)

    Me.mvarRejestrSpraw = New CFiltrDbObject("IdRejestruSpraw", New CRejestrSpraw, "Rejestr spraw", "")

    Me.mvarStatus = New CFiltrStatusSprawy("Status")
    ' This sets only the status value; whether the status condition is applied still depends on
    ' the child's Is flag.
    Me.mvarStatus.Value = CSprawa.eStatus.Otwarta

    Me.mvarKontrahent = New CFiltrDbObject("IdKontrahenta", New CPozycjaSlownika, "Kontrahent", "")

    ' The ordering and accepting users are matched through tbOsobySpraw columns, each with its own
    ' parameter name, so the query must include that table.
    Me.mvarZleceniodawca = New CFiltrDbObject("tbOsobySpraw.IdZleceniodawcy", New CUser, "Zlecający sprawę", "tbOsobySpraw_IdZleceniodawcy")

    Me.mvarZleceniobiorca = New CFiltrDbObject("tbOsobySpraw.IdZleceniobiorcy", New CUser, "Przyjmujący sprawę", "tbOsobySpraw_IdZleceniobiorcy")
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Data.Is Then Me.Data.UpdateSqlCommand(lObjSqlCommand)
    If Me.DataReakcji.Is Then Me.DataReakcji.UpdateSqlCommand(lObjSqlCommand)
    If Me.RejestrSpraw.Is Then Me.RejestrSpraw.UpdateSqlCommand(lObjSqlCommand)
    If Me.Status.Is Then Me.Status.UpdateSqlCommand(lObjSqlCommand)
    If Me.Kontrahent.Is Then Me.Kontrahent.UpdateSqlCommand(lObjSqlCommand)
    If Me.Zleceniodawca.Is Then Me.Zleceniodawca.UpdateSqlCommand(lObjSqlCommand)
    If Me.Zleceniobiorca.Is Then Me.Zleceniobiorca.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""

    ' The text lists status and register before the user and contractor lines, unlike the SQL
    ' order; each line ends with vbLf then vbCr.
    If Me.Data.Is Then lStrText = lStrText & Me.Data.ToText & vbLf & vbCr
    If Me.DataReakcji.Is Then lStrText = lStrText & Me.DataReakcji.ToText & vbLf & vbCr
    If Me.Status.Is Then lStrText = lStrText & Me.Status.ToText & vbLf & vbCr
    If Me.RejestrSpraw.Is Then lStrText = lStrText & Me.RejestrSpraw.ToText & vbLf & vbCr
    If Me.Zleceniodawca.Is Then lStrText = lStrText & Me.Zleceniodawca.ToText & vbLf & vbCr
    If Me.Zleceniobiorca.Is Then lStrText = lStrText & Me.Zleceniobiorca.ToText & vbLf & vbCr
    If Me.Kontrahent.Is Then lStrText = lStrText & Me.Kontrahent.ToText & vbLf & vbCr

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

  Public Property DataReakcji() As CFiltrDataOdDo
    Get
      Return Me.mvarDataReakcji
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      Me.mvarDataReakcji = Value
    End Set
  End Property

  Public Property Status() As CFiltrStatusSprawy
    Get
      Return Me.mvarStatus
    End Get
    Set(ByVal Value As CFiltrStatusSprawy)
      Me.mvarStatus = Value
    End Set
  End Property

  ''' <summary>
  ''' Register, user and contractor children are read-only: callers can change their state but
  ''' cannot replace the objects built in the constructor.
  ''' </summary>
  Friend ReadOnly Property RejestrSpraw() As CFiltrDbObject
    Get
      Return Me.mvarRejestrSpraw
    End Get
  End Property

  Friend ReadOnly Property Zleceniodawca() As CFiltrDbObject
    Get
      Return Me.mvarZleceniodawca
    End Get
  End Property

  Friend ReadOnly Property Zleceniobiorca() As CFiltrDbObject
    Get
      Return Me.mvarZleceniobiorca
    End Get
  End Property

  Friend ReadOnly Property Kontrahent() As CFiltrDbObject
    Get
      Return Me.mvarKontrahent
    End Get
  End Property

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      ' True when at least one of the seven children is on; the base flag written by the setter is
      ' not consulted.
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.mvarStatus.Is Then lBooRet = True
      If Me.mvarData.Is Then lBooRet = True
      If Me.mvarDataReakcji.Is Then lBooRet = True
      If Me.mvarRejestrSpraw.Is Then lBooRet = True
      If Me.mvarKontrahent.Is Then lBooRet = True
      If Me.mvarZleceniodawca.Is Then lBooRet = True
      If Me.mvarZleceniobiorca.Is Then lBooRet = True
      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

  Private mvarData As CFiltrDataOdDo
  Private mvarDataReakcji As CFiltrDataOdDo
  Private mvarRejestrSpraw As CFiltrDbObject

  Private mvarStatus As CFiltrStatusSprawy

  Private mvarKontrahent As CFiltrDbObject

  Private mvarZleceniodawca As CFiltrDbObject

  Private mvarZleceniobiorca As CFiltrDbObject
End Class
