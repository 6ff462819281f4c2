''' <summary>
''' Composite filter built from eight sub-filters, each bound to the column named in its
''' constructor: Nazwa, Czlonek, IdRodzajuCzlonka, CzlSkreslony, CzlNumer, the two date columns and
''' tbLokale.IdBudynku. UpdateSqlCommand and ToText visit each sub-filter and let only the enabled
''' ones add a condition or text. Is reports true when any sub-filter is on. The sub-filters are
''' created once and exposed read-only, so forms change their settings rather than replace them.
''' </summary>
Public Class CFiltrCzlonkowie
  Inherits CBaseFiltr

#Region "Variables"
  Private mvarFiltrNazwa As New CFiltrStringLike("tbPozycjeSlownikow.Nazwa")
  Private mvarFiltrCzlonek As New CFiltrYesNo("Czlonek")
  Private mvarFiltrRodzajCzlonka As New CFiltrDbObject("IdRodzajuCzlonka", New CRodzajCzlonka, "Rodzaj członka", "IdRodzajuCzlonka")
  Private mvarFiltrSkreslony As New CFiltrYesNo("CzlSkreslony")
  Private mvarFiltrNumer As New CFiltrStringValue("CzlNumer")
  Private mvarFiltrDataPrzyjecia As CFiltrDataOdDo
  Private mvarFiltrDataSkreslenia As CFiltrDataOdDo
  ''' <summary>
  ''' Qualified with tbLokale, so that table must be part of the query for this condition to
  ''' resolve.
  ''' </summary>
  Private mvarFiltrBudynek As New CFiltrDbObject("tbLokale.IdBudynku", New CBudynek, "Budynek", "IdBudynku")

#End Region

#Region "Constructors"
  ''' <summary>
  ''' Both date sub-filters are built from the given date. The Czlonek sub-filter starts on with
  ''' Yes, so it shapes the default query. The CzlSkreslony sub-filter is given No but is not
  ''' switched on here.
  ''' </summary>
  Public Sub New(ByVal lData As Date)
    mvarFiltrDataPrzyjecia = New CFiltrDataOdDo("CzlDataPrzyjecia", lData)
    mvarFiltrDataSkreslenia = New CFiltrDataOdDo("CzlDataSkreslenia", lData)
    mvarFiltrCzlonek.Value = CApp.YesNo.Yes
    mvarFiltrCzlonek.Is = True
    mvarFiltrSkreslony.Value = CApp.YesNo.No

  End Sub
#End Region

#Region "Properties"

  ''' <summary>
  ''' True if any of the eight sub-filters is on. The setter only stores the base value, which this
  ''' getter never reads, so assigning Is neither enables nor disables any sub-filter.
  ''' </summary>
  Public Overloads Overrides Property [Is]() As Boolean
    Get
      Dim blnRet As Boolean = False
      If FiltrNazwa.Is Then blnRet = True
      If FiltrCzlonek.Is Then blnRet = True
      If FiltrBudynek.Is Then blnRet = True
      If FiltrSkreslony.Is Then blnRet = True
      If FiltrRodzajCzlonka.Is Then blnRet = True
      If FiltrNumer.Is Then blnRet = True
      If FiltrDataPrzyjecia.Is Then blnRet = True
      If FiltrDataSkreslenia.Is Then blnRet = True
      Return blnRet
    End Get

    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property
#End Region

#Region "Comon Procedures"
  ''' <summary>
  ''' FiltrCzlonek is not listed, so the default Czlonek condition is applied but never described.
  ''' Each line ends with vbLf followed by vbCr.
  ''' </summary>
  Public Overrides Function ToText() As String
    Dim StrRet As String = ""
    If FiltrNazwa.Is Then
      StrRet = StrRet & "Nazwa zawiera: " & FiltrNazwa.ToText & vbLf & vbCr
    End If
    If FiltrBudynek.Is Then
      StrRet = StrRet & FiltrBudynek.ToText & vbLf & vbCr
    End If
    If FiltrRodzajCzlonka.Is Then
      StrRet = StrRet & FiltrRodzajCzlonka.ToText & vbLf & vbCr
    End If
    If FiltrSkreslony.Is Then
      StrRet = StrRet & "Skreślony: " & FiltrSkreslony.ToText & vbLf & vbCr
    End If
    If FiltrNumer.Is Then
      StrRet = StrRet & "Numer: " & FiltrNumer.ToText & vbLf & vbCr
    End If
    If FiltrDataPrzyjecia.Is Then
      StrRet = StrRet & "Data przyjęcia: " & FiltrDataPrzyjecia.ToText() & vbLf & vbCr
    End If
    If FiltrDataSkreslenia.Is Then
      StrRet = StrRet & "Data skreślenia: " & FiltrDataSkreslenia.ToText() & vbLf & vbCr
    End If
    Return StrRet
  End Function

  ''' <summary>
  ''' A sub-filter whose Is is false is not called at all, so it adds neither WHERE items nor
  ''' parameters. Budynek comes after RodzajCzlonka here, while ToText lists it before.
  ''' </summary>
  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If FiltrNazwa.Is Then
      FiltrNazwa.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrCzlonek.Is Then
      FiltrCzlonek.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrRodzajCzlonka.Is Then
      FiltrRodzajCzlonka.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrBudynek.Is Then
      FiltrBudynek.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrSkreslony.Is Then
      FiltrSkreslony.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrNumer.Is Then
      FiltrNumer.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrDataPrzyjecia.Is Then
      FiltrDataPrzyjecia.UpdateSqlCommand(lObjSqlCommand)
    End If
    If FiltrDataSkreslenia.Is Then
      FiltrDataSkreslenia.UpdateSqlCommand(lObjSqlCommand)
    End If

  End Sub

#End Region

#Region "Friend Procedures"
  Friend ReadOnly Property FiltrNazwa() As CFiltrStringLike
    Get
      Return mvarFiltrNazwa
    End Get
  End Property

  Friend ReadOnly Property FiltrCzlonek() As CFiltrYesNo
    Get
      Return mvarFiltrCzlonek
    End Get
  End Property

  Friend ReadOnly Property FiltrRodzajCzlonka() As CFiltrDbObject
    Get
      Return mvarFiltrRodzajCzlonka
    End Get
  End Property

  Friend ReadOnly Property FiltrBudynek() As CFiltrDbObject
    Get
      Return mvarFiltrBudynek
    End Get
  End Property

  Friend ReadOnly Property FiltrSkreslony() As CFiltrYesNo
    Get
      Return mvarFiltrSkreslony
    End Get
  End Property

  Friend ReadOnly Property FiltrNumer() As CFiltrStringValue
    Get
      Return mvarFiltrNumer
    End Get
  End Property

  Friend ReadOnly Property FiltrDataPrzyjecia() As CFiltrDataOdDo
    Get
      Return mvarFiltrDataPrzyjecia
    End Get
  End Property

  Friend ReadOnly Property FiltrDataSkreslenia() As CFiltrDataOdDo
    Get
      Return mvarFiltrDataSkreslenia
    End Get
  End Property

#End Region


End Class
