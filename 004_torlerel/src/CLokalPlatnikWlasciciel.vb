''' <summary>
''' Links an apartment with its payer, its owner and, optionally, the recipient named on the
''' invoice. Any of them may be Nothing.
''' </summary>
Public Class CLokalPlatnikWlasciciel
  Private mvarLokal As CLokal
  Private mvarPlatnik As CPozycjaSlownika
  Private mvarWlasciciel As CPozycjaSlownika
  Public OdbiorcaNaFakturze As CPozycjaSlownika

  Friend Sub New()
  End Sub

  Friend Sub New(lObjLokal As CLokal, lObjPlatnik As CPozycjaSlownika, lObjWlasciciel As CPozycjaSlownika, Optional lObjOdbiorcaNaFakturze As CPozycjaSlownika = Nothing)
    Me.New
    mvarLokal = lObjLokal
    mvarPlatnik = lObjPlatnik
    mvarWlasciciel = lObjWlasciciel
    OdbiorcaNaFakturze = lObjOdbiorcaNaFakturze
  End Sub

  Friend Property Lokal As CLokal
    Set(value As CLokal)
      mvarLokal = value
    End Set
    Get
      Return mvarLokal
    End Get
  End Property

  Friend Property Platnik As CPozycjaSlownika
    Set(value As CPozycjaSlownika)
      mvarPlatnik = value
    End Set
    Get
      Return mvarPlatnik
    End Get
  End Property

  Friend Property Wlasciciel As CPozycjaSlownika
    Set(value As CPozycjaSlownika)
      mvarWlasciciel = value
    End Set
    Get
      Return mvarWlasciciel
    End Get
  End Property

  ''' <summary>
  ''' Builds a one-line description from whichever parts are set. The owner is added unless the payer
  ''' has the same Id, so a payer who also owns the apartment is not listed twice.
  ''' </summary>
  Friend Function ToText() As String
    Dim Tmp As String = ""
    If Not IsNothing(mvarLokal) Then Tmp &= "Lokal: " & mvarLokal.ToText
    If Not IsNothing(mvarPlatnik) Then Tmp &= ", Płatnik: " & mvarPlatnik.Nazwa & ", " & mvarPlatnik.Adres
    If Not IsNothing(mvarWlasciciel) AndAlso (IsNothing(mvarPlatnik) OrElse mvarPlatnik.Id <> mvarWlasciciel.Id) Then Tmp &= ", Właściciel: " & mvarWlasciciel.Nazwa
    Return Tmp
  End Function

End Class
