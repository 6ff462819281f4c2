''' <summary>
''' Holds the options for one print run tied to a CLokal and a CBudynek: payer name, account kind
''' and number, two title lines, date, number of copies, an export flag and an optional extra
''' CBaseKonto. Everything is read and written through plain properties. IloscKopii is the only one
''' that adjusts its input. Defaults are set when the instance is created.
''' </summary>
Public Class CDrukBlankietowLokale

  Private mvarLokal As CLokal
  Private mvarBudynek As CBudynek

  Private mvarNazwaPlatnika As String = ""
  Private mvarTypRachunku As eTypRachunku = eTypRachunku.Podstawowy
  Private mvarNrRachunku As String = ""
  ''' <summary>
  ''' Year(Now()) is evaluated once, when the instance is created, so the default first title line
  ''' carries that year and does not change afterwards.
  ''' </summary>
  Private mvarTytulem01 As String = "Opłata za miesiąc         -" & Year(Now()) & " r."
  Private mvarTytulem02 As String = "W tym fundusz remontowy                zł"
  ''' <summary>
  ''' Now.Date drops the time part, so the default is the current day at midnight.
  ''' </summary>
  Private mvarData As Date = Now.Date
  Private mvarIloscKopii As Integer = 1


  Private mvarEksport As CApp.YesNo = CApp.YesNo.No

  ''' <summary>
  ''' Has no initializer, so it stays Nothing until KontoRachunekDodatkowy is assigned.
  ''' </summary>
  Private mvarKontoRachunekDodatkowy As CBaseKonto

  ''' <summary>
  ''' Stores both references exactly as passed, without checking them for Nothing.
  ''' </summary>
  Friend Sub New(lObjLokal As CLokal, lObjBudynek As CBudynek)
    mvarLokal = lObjLokal
    mvarBudynek = lObjBudynek
  End Sub

  Friend Property Lokal() As CLokal
    Get
      Return mvarLokal
    End Get
    Set(ByVal value As CLokal)
      mvarLokal = value
    End Set
  End Property

  Friend Property Budynek() As CBudynek
    Get
      Return mvarBudynek
    End Get
    Set(ByVal value As CBudynek)
      mvarBudynek = value
    End Set
  End Property

  Friend Property TypRachunku() As eTypRachunku
    Get
      Return mvarTypRachunku
    End Get
    Set(ByVal value As eTypRachunku)
      mvarTypRachunku = value
    End Set
  End Property

  Friend Property NazwaPlatnika() As String
    Get
      Return mvarNazwaPlatnika
    End Get
    Set(ByVal value As String)
      mvarNazwaPlatnika = value
    End Set
  End Property

  Friend Property NrRachunku() As String
    Get
      Return mvarNrRachunku
    End Get
    Set(ByVal value As String)
      mvarNrRachunku = value
    End Set
  End Property

  Friend Property Tytulem01() As String
    Get
      Return mvarTytulem01
    End Get
    Set(ByVal value As String)
      mvarTytulem01 = value
    End Set
  End Property

  Friend Property Tytulem02() As String
    Get
      Return mvarTytulem02
    End Get
    Set(ByVal value As String)
      mvarTytulem02 = value
    End Set
  End Property

  Friend Property Data() As Date
    Get
      Return mvarData
    End Get
    Set(ByVal value As Date)
      mvarData = value
    End Set
  End Property

  Friend Property IloscKopii() As Integer
    Get
      Return mvarIloscKopii
    End Get
    Set(ByVal value As Integer)
      ' Clamps the copy count to the range 1 to 12: 0 or -3 become 1, 15 becomes 12, and 5 stays
      ' 5.
      If value <= 0 Then
        mvarIloscKopii = 1
      ElseIf value > 12 Then
        mvarIloscKopii = 12
      Else
        mvarIloscKopii = value
      End If
    End Set
  End Property

  Friend Property Eksport() As CApp.YesNo
    Get
      Return mvarEksport
    End Get
    Set(ByVal value As CApp.YesNo)
      mvarEksport = value
    End Set
  End Property

  Friend Property KontoRachunekDodatkowy() As CBaseKonto
    Get
      Return mvarKontoRachunekDodatkowy
    End Get
    Set(ByVal value As CBaseKonto)
      mvarKontoRachunekDodatkowy = value
    End Set
  End Property

  Public Enum eTypRachunku
    ''' <summary>
    ''' Podstawowy is the first member, so it is the value the TypRachunku field starts with.
    ''' </summary>
    Podstawowy
    Dodatkowy
    Wskazany
  End Enum


End Class
