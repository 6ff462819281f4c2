' Stores the settings for a settlements printout: Naleznosci or Zobowiazania, an account, the
' as-of date, and a summary, per-account or per-document layout. Defaults are Naleznosci, the
' per-account layout, and the current user's configured system date.
Imports PVClassExtensions
Public Class CPrintRozrachunkiKsNalZob
  Public Enum eRodzaj
    Naleznosci = 0
    Zobowiazania = 1
  End Enum
  Public Enum eTypWydruku
    Zbiorczy = 0
    Konta = 1
    Dokumenty = 2
  End Enum

  Private mvarRodzaj As eRodzaj = eRodzaj.Naleznosci
  ''' <summary>
  ''' Starts as a new CKonto rather than Nothing, so reading Konto before it is assigned still
  ''' returns an object.
  ''' </summary>
  Private mvarKonto As New CKonto
  Private mvarData As DateTime = ObjApp.CurrentUser.Config.DataSystemowa
  Private mvarTypWydruku As eTypWydruku = eTypWydruku.Konta

  Friend Property Konto() As CKonto
    Get
      Return mvarKonto
    End Get
    Set(ByVal value As CKonto)
      mvarKonto = value
    End Set
  End Property

  Friend Property Data() As DateTime
    Get
      Return mvarData
    End Get
    Set(ByVal value As DateTime)
      mvarData = value
    End Set
  End Property

  Friend Property TypWydruku() As eTypWydruku
    Get
      Return mvarTypWydruku
    End Get
    Set(ByVal value As eTypWydruku)
      mvarTypWydruku = value
    End Set
  End Property

  Friend Property Rodzaj() As eRodzaj
    Get
      Return mvarRodzaj
    End Get
    Set(ByVal value As eRodzaj)
      mvarRodzaj = value
    End Set
  End Property
End Class
