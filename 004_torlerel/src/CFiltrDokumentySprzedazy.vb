''' <summary>
''' Composite filter for tbDokumentySprzedazy queries made of seven sub-filters: a RokMiesiac period
''' range, a DataDokumentu range, IdMagazynu, IdRodzajuDokumentu, status, owner and IdKontrahenta.
''' SQL and text come from each enabled sub-filter in turn, and Is is true while any of them is on.
''' Unlike the warehouse documents filter, the Magazyn sub-filter also starts enabled.
''' </summary>
Public Class CFiltrDokumentySprzedazy
  Inherits CBaseFiltr

#Region "Variables"
  Private mvarOkresKsiegowy As CFiltrOkresRokMiesiacOdDo
  Private mvarDataDokumentu As CFiltrDataOdDo
  ''' <summary>
  ''' Declared before the kind sub-filter, and UpdateSqlCommand and ToText keep that order, so the
  ''' Magazyn condition and its text come straight after the date.
  ''' </summary>
  Private mvarMagazyn As New CFiltrDbObject("IdMagazynu", New CMagazyn, "Magazyn", "")
  Private mvarRodzajDokumentu As New CFiltrDbObject("IdRodzajuDokumentu", New CRodzajDokumentuSprzedazy, "Rodzaj dokumentu", "")
  Private mvarStatusDokumentu As New CFiltrStatusDokumentu("Ksiegi")
  Private mvarOwner As New CFiltrOwner("tbDokumentySprzedazy.OwnerId")
  Private mvarKontrahent As New CFiltrDbObject("IdKontrahenta", New CPozycjaSlownika, "Kontrahent", "")

#End Region
#Region "Properties"
  ''' <summary>
  ''' The period sub-filter spans one period, with lObjOkres as both bounds. The date sub-filter is
  ''' built from lData but switched off, and its bounds are left as its constructor sets them.
  ''' Status (Bufor), period and Magazyn start on. Magazyn is enabled while it still holds the new
  ''' CMagazyn created with the field.
  ''' </summary>
  Public Sub New(ByVal lData As Date, ByVal lObjOkres As COkres)
        mvarOkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkres, lObjOkres)
        mvarDataDokumentu = New CFiltrDataOdDo("DataDokumentu", lData)

        mvarStatusDokumentu.Is = True
    mvarStatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
    mvarOkresKsiegowy.Is = True
    mvarDataDokumentu.Is = False
    mvarMagazyn.Is = True

  End Sub

  ''' <summary>
  ''' WHERE items are added in the order period, date, Magazyn, kind, status, owner, Kontrahent,
  ''' which is the same order ToText uses.
  ''' </summary>
  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.OkresKsiegowy.Is Then
      Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.DataDokumentu.Is Then
      Me.DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.Magazyn.Is Then
      Me.Magazyn.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.RodzajDokumentu.Is Then
      Me.RodzajDokumentu.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.StatusDokumentu.Is Then
      Me.StatusDokumentu.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.Owner.Is Then
      Me.Owner.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.Kontrahent.Is Then
      Me.Kontrahent.UpdateSqlCommand(lObjSqlCommand)
    End If
  End Sub

  ''' <summary>
  ''' Lines are joined by vbLf then vbCr; an empty result means no sub-filter is on.
  ''' </summary>
  Public Overrides Function ToText() As String
    Dim StrRet As String = ""
    If Me.OkresKsiegowy.Is Then
      StrRet = StrRet & Me.OkresKsiegowy.ToText & vbLf & vbCr
    End If
    If Me.DataDokumentu.Is Then
      StrRet = StrRet & Me.DataDokumentu.ToText & vbLf & vbCr
    End If
    If Me.Magazyn.Is Then
      StrRet = StrRet & Me.Magazyn.ToText & vbLf & vbCr
    End If
    If Me.RodzajDokumentu.Is Then
      StrRet = StrRet & Me.RodzajDokumentu.ToText & vbLf & vbCr
    End If
    If Me.StatusDokumentu.Is Then
      StrRet = StrRet & Me.StatusDokumentu.ToText & vbLf & vbCr
    End If
    If Me.Owner.Is Then
      StrRet = StrRet & Me.Owner.ToText & vbLf & vbCr
    End If
    If Me.Kontrahent.Is Then
      StrRet = StrRet & Me.Kontrahent.ToText & vbLf & vbCr
    End If
    Return StrRet
  End Function

  Public Property OkresKsiegowy() As CFiltrOkresRokMiesiacOdDo
    Get
      Return mvarOkresKsiegowy
    End Get
    Set(ByVal Value As CFiltrOkresRokMiesiacOdDo)
      mvarOkresKsiegowy = Value
    End Set
  End Property
  Public Property DataDokumentu() As CFiltrDataOdDo
    Get
      Return mvarDataDokumentu
    End Get
    Set(ByVal Value As CFiltrDataOdDo)
      mvarDataDokumentu = Value
    End Set
  End Property
  Public Property Magazyn() As CFiltrDbObject
    Get
      Return mvarMagazyn
    End Get
    Set(ByVal Value As CFiltrDbObject)
      mvarMagazyn = Value
    End Set
  End Property

  Public Property RodzajDokumentu() As CFiltrDbObject
    Get
      Return mvarRodzajDokumentu
    End Get
    Set(ByVal Value As CFiltrDbObject)
      mvarRodzajDokumentu = Value
    End Set
  End Property

  Public Property StatusDokumentu() As CFiltrStatusDokumentu
    Get
      Return mvarStatusDokumentu
    End Get
    Set(ByVal Value As CFiltrStatusDokumentu)
      mvarStatusDokumentu = Value
    End Set
  End Property

  Public Property Owner() As CFiltrOwner
    Get
      Return mvarOwner
    End Get
    Set(ByVal Value As CFiltrOwner)
      mvarOwner = Value
    End Set
  End Property

  ''' <summary>
  ''' Read-only, so callers adjust its settings but cannot swap the object.
  ''' </summary>
  Friend ReadOnly Property Kontrahent() As CFiltrDbObject
    Get
      Return mvarKontrahent
    End Get
  End Property


#End Region
#Region "Public Overrides Properties"

  ''' <summary>
  ''' With three sub-filters switched on in the constructor, a new instance reports true. Assigning
  ''' Is stores only to the base value and does not change this result.
  ''' </summary>
  Public Overloads Overrides Property [Is]() As Boolean
    Get
      Dim blnRet As Boolean = False
      If mvarStatusDokumentu.Is Then blnRet = True
      If mvarOkresKsiegowy.Is Then blnRet = True
      If mvarDataDokumentu.Is Then blnRet = True
      If mvarRodzajDokumentu.Is Then blnRet = True
      If mvarOwner.Is Then blnRet = True
      If mvarKontrahent.Is Then blnRet = True
      If mvarMagazyn.Is Then blnRet = True
      Return blnRet
    End Get

    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

#End Region

End Class
