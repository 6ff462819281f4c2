''' <summary>
''' Holds six print filter values: a RodzajDokumentu, a Magazyn, a DataOd to DataDo date range, a
''' Towar and a Kontrahent. Each value sits in a private field and is read or written only through a
''' Friend property, so only code in the same assembly can change it. The class runs no query and
''' checks nothing itself.
''' </summary>
Public Class CPrintMagRuchTow

#Region " MPrivate variables "
  ''' <summary>
  ''' The four object fields can hold Nothing, and no setter rejects Nothing; only the two date
  ''' fields always carry a value.
  ''' </summary>
  Private mvarRodzajDokumentu As CRodzajDokumentuMagazynowego
  Private mvarMagazyn As CMagazyn
  Private mvarDataOd As DateTime
  Private mvarDataDo As DateTime
  Private mvarTowar As CTowar
  Private mvarKontrahent As CPozycjaSlownika
#End Region

#Region " MPrivate objects "

#End Region

#Region " Constructors "
  ''' <summary>
  ''' Both dates start at the user's system date, so by default the range covers that single day.
  ''' The other filters start as Nothing.
  ''' </summary>
  Public Sub New()
    Me.mvarRodzajDokumentu = Nothing
    Me.mvarMagazyn = Nothing
    ' ObjApp.CurrentUser and its Config must be available whenever an instance is created, because
    ' both dates are read from them here.
    Me.mvarDataOd = ObjApp.CurrentUser.Config.DataSystemowa
    Me.mvarDataDo = ObjApp.CurrentUser.Config.DataSystemowa
    Me.mvarTowar = Nothing
    Me.mvarKontrahent = Nothing
  End Sub
#End Region

#Region " Public properties "
  Friend Property RodzajDokumentu() As CRodzajDokumentuMagazynowego
    Get
      Return mvarRodzajDokumentu
    End Get
    Set(ByVal value As CRodzajDokumentuMagazynowego)
      mvarRodzajDokumentu = value
    End Set
  End Property

  Friend Property Towar() As CTowar
    Get
      Return mvarTowar
    End Get
    Set(ByVal value As CTowar)
      mvarTowar = value
    End Set
  End Property

  Friend Property Magazyn() As CMagazyn
    Get
      Return mvarMagazyn
    End Get
    Set(ByVal value As CMagazyn)
      mvarMagazyn = value
    End Set
  End Property

  ''' <summary>
  ''' Stored as given. Neither setter compares DataOd with DataDo.
  ''' </summary>
  Friend Property DataOd() As DateTime
    Get
      Return mvarDataOd
    End Get
    Set(ByVal value As DateTime)
      mvarDataOd = value
    End Set
  End Property

  ''' <summary>
  ''' Any time of day in the value is kept as set; nothing trims it to the date.
  ''' </summary>
  Friend Property DataDo() As DateTime
    Get
      Return mvarDataDo
    End Get
    Set(ByVal value As DateTime)
      mvarDataDo = value
    End Set
  End Property

  Friend Property Kontrahent() As CPozycjaSlownika
    Get
      Return mvarKontrahent
    End Get
    Set(ByVal value As CPozycjaSlownika)
      mvarKontrahent = value
    End Set
  End Property
#End Region

#Region " Public methods "

#End Region

End Class
