''' <summary>
''' Composite filter for document queries made of seven sub-filters: a RokMiesiac period range, a
''' DataDokumentu range, IdRodzajuDokumentu, status, owner, IdKontrahenta and IdMagazynu.
''' UpdateSqlCommand and ToText visit each sub-filter in turn and use only the enabled ones. Is is
''' true while any sub-filter is enabled. By default the status and period sub-filters are on, the
''' date sub-filter is off, and the rest keep whatever state their own constructors give them.
''' </summary>
Public Class CFiltrDokumentyMagazynowe
  Inherits CBaseFiltr

#Region "Variables"
  Private mvarOkresKsiegowy As CFiltrOkresRokMiesiacOdDo
  Private mvarDataDokumentu As CFiltrDataOdDo
  Private mvarRodzajDokumentu As New CFiltrDbObject("IdRodzajuDokumentu", New CRodzajDokumentuMagazynowego, "Rodzaj dokumentu", "")
  ''' <summary>
  ''' Bound to the Ksiegi column; the constructor switches it on with Bufor, so the status condition
  ''' is part of the default query.
  ''' </summary>
  Private mvarStatusDokumentu As New CFiltrStatusDokumentu("Ksiegi")
  ''' <summary>
  ''' Qualified with tbDokumentyMagazynowe, so the query must refer to that table by that name.
  ''' </summary>
  Private mvarOwner As New CFiltrOwner("tbDokumentyMagazynowe.OwnerId")
  Private mvarKontrahent As New CFiltrDbObject("IdKontrahenta", New CPozycjaSlownika, "Kontrahent", "")
  Private mvarMagazyn As New CFiltrDbObject("IdMagazynu", New CMagazyn, "Magazyn", "")

#End Region
#Region "Properties"
  ''' <summary>
  ''' The period sub-filter spans a single period, with lObjOkres as both bounds. The date
  ''' sub-filter is switched off but its DataOd and DataDo are both set to lData, so enabling it
  ''' later starts from a range where both bounds equal lData.
  ''' </summary>
  Public Sub New(ByVal lData As Date, ByVal lObjOkres As COkres)
        mvarOkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkres, lObjOkres)
        mvarDataDokumentu = New CFiltrDataOdDo("DataDokumentu", lData)

        mvarStatusDokumentu.Is = True
    mvarStatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
    mvarOkresKsiegowy.Is = True
    mvarDataDokumentu.Is = False
    mvarDataDokumentu.DataOd = lData
    mvarDataDokumentu.DataDo = lData


  End Sub

  ''' <summary>
  ''' WHERE items are added in the order period, date, kind, Magazyn, status, owner, Kontrahent.
  ''' ToText lists Magazyn later, after owner.
  ''' </summary>
  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.OkresKsiegowy.Is Then
      Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.DataDokumentu.Is Then
      Me.DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.RodzajDokumentu.Is Then
      Me.RodzajDokumentu.UpdateSqlCommand(lObjSqlCommand)
    End If
    If Me.Magazyn.Is Then
      Me.Magazyn.UpdateSqlCommand(lObjSqlCommand)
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
  ''' Each enabled sub-filter adds its own text followed by vbLf and vbCr; with nothing enabled the
  ''' result is empty.
  ''' </summary>
  Public Overrides Function ToText() As String
    Dim StrRet As String = ""
    If Me.OkresKsiegowy.Is Then
      StrRet = StrRet & Me.OkresKsiegowy.ToText & vbLf & vbCr
    End If
    If Me.DataDokumentu.Is Then
      StrRet = StrRet & Me.DataDokumentu.ToText & vbLf & vbCr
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
    If Me.Magazyn.Is Then
      StrRet = StrRet & Me.Magazyn.ToText & vbLf & vbCr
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
  Public Property RodzajDokumentu() As CFiltrDbObject
    Get
      Return mvarRodzajDokumentu
    End Get
    Set(ByVal Value As CFiltrDbObject)
      mvarRodzajDokumentu = Value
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
  ''' Read-only, unlike the other sub-filter properties, so the object can be configured but not
  ''' replaced.
  ''' </summary>
  Friend ReadOnly Property Kontrahent() As CFiltrDbObject
    Get
      Return mvarKontrahent
    End Get
  End Property


#End Region
#Region "Public Overrides Properties"

  ''' <summary>
  ''' True when at least one of the seven sub-filters is on; because status and period start on, a
  ''' new instance reports true. The setter writes only the base value, which this getter ignores.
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
