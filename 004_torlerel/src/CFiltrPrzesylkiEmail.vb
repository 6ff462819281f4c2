''' <summary>
''' Filters e-mail shipments by owner, folder, addressee, address, creation date, subject, body,
''' sent status and sending date. The constructor sets the defaults: the owner is the given user and
''' is on, and Wyslano is on with the value No, so a new filter selects that user's unsent
''' shipments. UpdateSqlCommand adds each enabled child in turn. The sending-date range is applied
''' only inside the Wyslano branch, when Wyslano asks for sent items. Is is true when any child
''' other than DataWyslania is on.
''' </summary>
Public NotInheritable Class CFiltrPrzesylkiEmail
  Inherits CBaseFiltr

  Public Sub New(ByVal lUser As CUser)
    MyBase.New()
    'katalog jako filtr
    Me.Owner = New CFiltrOwner("tbPrzesylkiEmail.OwnerId")
    ' Folder gets no prototype object and an empty parameter name, unlike the addressee filter
    ' below.
    Me.Folder = New CFiltrDbObject("IdFolderu", Nothing, "Folder", "")

    'pozycja słownika, czyli kontrahent
    Me.PozycjaSlownika = New CFiltrDbObject("tbAdresaciPrzesylekEmail.IdPozycjiSlownika", Nothing, "Adresat", "tbAdresaciPrzesylekEmailIdPozycjiSlownika")
    Me.Email = New CFiltrStringLike("tbAdresaciPrzesylekEmail.Email")

    ' Built from a single date, now, and switched off explicitly further down.
    Me.DataUtworzenia = New CFiltrDataOdDo("DataUtworzenia", Now)

    Me.Temat = New CFiltrStringLike("Temat")
    Me.Tresc = New CFiltrStringLike("Tresc")
    Me.Wyslano = New CFiltrYesNo("Wyslano")
    ' The default sending window runs from two days before now up to now; for example, with now at
    ' 12:00 the window starts at 12:00 two days earlier.
    Me.DataWyslania = New CFiltrDataOdDo("DataWyslania", Now.AddDays(-2), Now)

    'parametry domyślne
    Me.Owner.Owner = lUser
    Me.Owner.Is = True

    Me.Wyslano.Value = CApp.YesNo.No
    Me.Wyslano.Is = True

    Me.DataUtworzenia.Is = False

  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Owner.Is Then Me.Owner.UpdateSqlCommand(lObjSqlCommand)
    If Me.Folder.Is Then Me.Folder.UpdateSqlCommand(lObjSqlCommand)
    If Me.PozycjaSlownika.Is Then Me.PozycjaSlownika.UpdateSqlCommand(lObjSqlCommand)
    If Me.Email.Is Then Me.Email.UpdateSqlCommand(lObjSqlCommand)

    If Me.DataUtworzenia.Is Then Me.DataUtworzenia.UpdateSqlCommand(lObjSqlCommand)
    If Me.Temat.Is Then Me.Temat.UpdateSqlCommand(lObjSqlCommand)
    If Me.Tresc.Is Then Me.Tresc.UpdateSqlCommand(lObjSqlCommand)

    If Me.Wyslano.Is Then
      Me.Wyslano.UpdateSqlCommand(lObjSqlCommand)

      ' DataWyslania's own Is flag is not checked here. The range is added whenever Wyslano is
      ' enabled with the value Yes, and never when Wyslano is off or set to No.
      If Me.Wyslano.Value = CApp.YesNo.Yes Then Me.DataWyslania.UpdateSqlCommand(lObjSqlCommand)
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrText As String

    lStrText = ""

    ' Owner is not described, so a filter with only the owner condition on produces no line for
    ' it.
    If Me.Folder.Is Then lStrText = lStrText & Me.Folder.ToText & vbLf & vbCr
    If Me.PozycjaSlownika.Is Then lStrText = lStrText & Me.PozycjaSlownika.ToText & vbLf & vbCr
    If Me.Email.Is Then lStrText = lStrText & "E-mail: " & Me.Email.ToText & vbLf & vbCr
    If Me.DataUtworzenia.Is Then lStrText = lStrText & Me.DataUtworzenia.ToText & vbLf & vbCr
    If Me.Temat.Is Then lStrText = lStrText & "Temat: " & Me.Temat.ToText & vbLf & vbCr
    If Me.Tresc.Is Then lStrText = lStrText & "Treść: " & Me.Tresc.ToText & vbLf & vbCr
    If Me.Wyslano.Is Then lStrText = lStrText & "Wysłane: " & Me.Wyslano.ToText & vbLf & vbCr
    ' Unlike UpdateSqlCommand, this describes DataWyslania by its own flag, whatever the Wyslano
    ' value is.
    If Me.DataWyslania.Is Then lStrText = lStrText & Me.DataWyslania.ToText & vbLf & vbCr

    Return lStrText
  End Function


  'dowolny z filtrow
  Public Overrides Property [Is]() As Boolean
    Get
      Dim lBooRet As Boolean
      lBooRet = False
      If Me.Owner.Is Then lBooRet = True
      If Me.Folder.Is Then lBooRet = True
      If Me.PozycjaSlownika.Is Then lBooRet = True
      If Me.Email.Is Then lBooRet = True
      If Me.DataUtworzenia.Is Then lBooRet = True
      If Me.Temat.Is Then lBooRet = True
      If Me.Tresc.Is Then lBooRet = True
      If Me.Wyslano.Is Then lBooRet = True

      Return lBooRet
    End Get
    Set(ByVal Value As Boolean)
      MyBase.Is = Value
    End Set
  End Property

  Public Owner As CFiltrOwner
  Public Folder As CFiltrDbObject
  Public PozycjaSlownika As CFiltrDbObject
  Public Email As CFiltrStringLike
  Public DataUtworzenia As CFiltrDataOdDo
  Public Temat As CFiltrStringLike
  Public Tresc As CFiltrStringLike
  Public Wyslano As CFiltrYesNo
  Public DataWyslania As CFiltrDataOdDo

End Class
