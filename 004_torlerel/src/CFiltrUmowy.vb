''' <summary>
''' Filters contracts by entry date, contract date, contract register and contractor, for a context
''' given at construction. The constructor switches on only the register child; both date children
''' start from the passed date. UpdateSqlCommand and ToText visit the four children in the same
''' order, each only when enabled, and Is is true if any child is on. The context is exposed
''' read-only and takes no part in the SQL or text built here.
''' </summary>
Public Class CFiltrUmowy
  Inherits CBaseFiltr

  Public Sub New(ByVal lKontekst As CRejestrUmow.eKontekst, ByVal lData As Date)
    MyBase.New()

    ' Both date children start from the same single date and are not enabled here.
    Me.mvarData = New CFiltrDataOdDo("Data", lData)
    Me.mvarDataUmowy = New CFiltrDataOdDo("DataUmowy", lData)
    ' The register child is enabled by default, so a new filter applies the register condition.
    Me.mvarRejestrUmow = New CFiltrDbObject("IdRejestruUmow", New CRejestrUmow, "Rejestr umów", "")
    Me.mvarRejestrUmow.Is = True
    Me.mvarKontrahent = New CFiltrDbObject("IdKontrahenta", New CPozycjaSlownika, "Kontrahent", "")

    ' Replaces the Sekretariat default of the field. Because Kontekst is read-only, the context
    ' cannot change after construction.
    Me.mvarKontekst = lKontekst
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Data.Is Then Me.Data.UpdateSqlCommand(lObjSqlCommand)
    If Me.DataUmowy.Is Then Me.DataUmowy.UpdateSqlCommand(lObjSqlCommand)
    If Me.RejestrUmow.Is Then Me.RejestrUmow.UpdateSqlCommand(lObjSqlCommand)
    If Me.Kontrahent.Is Then Me.Kontrahent.UpdateSqlCommand(lObjSqlCommand)
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""

    If Me.Data.Is Then lStrText = lStrText & Me.Data.ToText & vbLf & vbCr
    If Me.DataUmowy.Is Then lStrText = lStrText & Me.DataUmowy.ToText & vbLf & vbCr
    If Me.RejestrUmow.Is Then lStrText = lStrText & Me.RejestrUmow.ToText & vbLf & vbCr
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

  Public Property DataUmowy() As CFiltrDataOdDo
    Get
      Return Me.mvarDataUmowy
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      Me.mvarDataUmowy = Value
    End Set
  End Property

  Friend ReadOnly Property RejestrUmow() As CFiltrDbObject
    Get
      Return Me.mvarRejestrUmow
    End Get
  End Property

  Friend ReadOnly Property Kontrahent() As CFiltrDbObject
    Get
      Return Me.mvarKontrahent
    End Get
  End Property

  Friend ReadOnly Property Kontekst() As CRejestrUmow.eKontekst
    Get
      Return Me.mvarKontekst
    End Get
  End Property

  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      ' True when any of the four children is on; the base flag written by the setter is not
      ' consulted.
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.mvarData.Is Then lBooRet = True
      If Me.mvarDataUmowy.Is Then lBooRet = True
      If Me.mvarRejestrUmow.Is Then lBooRet = True
      If Me.mvarKontrahent.Is Then lBooRet = True
      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

  Private mvarData As CFiltrDataOdDo
  Private mvarDataUmowy As CFiltrDataOdDo
  Private mvarRejestrUmow As CFiltrDbObject

  Private mvarKontrahent As CFiltrDbObject

  Private mvarKontekst As CRejestrUmow.eKontekst = CRejestrUmow.eKontekst.Sekretariat

End Class
