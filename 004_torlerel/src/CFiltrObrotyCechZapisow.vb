Public NotInheritable Class CFiltrObrotyCechZapisow
  Inherits CBaseFiltr

  Private mvarOkres As COkres
  Private mvarFiltrGrupaCechy As New CFiltrDbObject("tbGrupyCechZapisow.Id", New CCechaZapisu.CGrupaCechyZapisu, "Grupa cech", "IdGrupyCechZapisow")
  Private mvarFiltrPodgrupaCechy As New CFiltrDbObject("tbPodgrupyCechZapisow.Id", New CCechaZapisu.CPodgrupaCechyZapisu, "Podgrupa cech", "IdPodgrupyCechZapisow")
  ''' <summary>
  ''' Yes keeps rows where WrNarWn or WrNarMa is non-zero, with NULL counted as 0.
  ''' </summary>
  Public Zapisy As CApp.YesNo = CApp.YesNo.No
  ''' <summary>
  ''' Yes keeps rows where WrNarWn and WrNarMa differ once NULL becomes 0. For example, 100 and 100
  ''' is dropped, while 100 and 40 or NULL and 40 is kept.
  ''' </summary>
  Public Salda As CApp.YesNo = CApp.YesNo.No

  Public Sub New(ByVal lObjItem As COkres)
    mvarOkres = lObjItem
    Me.Is = True
    Me.FiltrGrupaCechy.Is = True
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    If Me.Is Then
      ' The period only supplies this parameter; this method adds no WHERE item for it.
      lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiac", mvarOkres.RokMiesiac))
      If Me.FiltrGrupaCechy.Is Then
        Me.FiltrGrupaCechy.UpdateSqlCommand(lObjSqlCommand)
      End If
      If Me.FiltrPodgrupaCechy.Is Then
        Me.FiltrPodgrupaCechy.UpdateSqlCommand(lObjSqlCommand)
      End If
      ' Zapisy and Salda are independent, and each Yes adds its own WHERE item.
      If Zapisy = CApp.YesNo.Yes Then
        lObjSqlCommand.WhereItems.Add("(ISNULL(tbObrNar.WrNarWn,0) <> 0 OR ISNULL(tbObrNar.WrNarMa,0) <> 0)")
      End If
      If Salda = CApp.YesNo.Yes Then
        lObjSqlCommand.WhereItems.Add("(ISNULL(tbObrNar.WrNarWn,0) <> ISNULL(tbObrNar.WrNarMa,0))")
      End If
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim strRet As String = ""
    If Me.Is Then
      strRet = strRet & "Okres ksiegowy: " & mvarOkres.Nazwa
      If Me.FiltrGrupaCechy.Is Then
        strRet = strRet & vbCrLf & FiltrGrupaCechy.ToText
      End If
      If Me.FiltrPodgrupaCechy.Is Then
        strRet = strRet & vbCrLf & Me.FiltrPodgrupaCechy.ToText
      End If
      If Zapisy = CApp.YesNo.Yes Then
        strRet = strRet & vbCrLf & "Pozycje, na których wystąpiły zapisy"
      End If
      If Salda = CApp.YesNo.Yes Then
        strRet = strRet & vbCrLf & "Pozycje, na których wystąpiły salda"
      End If
    End If
    Return strRet
  End Function


  Public Property Okres() As COkres
    Get
      Return mvarOkres
    End Get
    Set(ByVal Value As COkres)
      mvarOkres = Value
    End Set
  End Property

  Public Property FiltrGrupaCechy() As CFiltrDbObject
    Get
      Return mvarFiltrGrupaCechy
    End Get
    Set(ByVal Value As CFiltrDbObject)
      mvarFiltrGrupaCechy = Value
    End Set
  End Property

  Public Property FiltrPodgrupaCechy() As CFiltrDbObject
    Get
      Return mvarFiltrPodgrupaCechy
    End Get
    Set(ByVal Value As CFiltrDbObject)
      mvarFiltrPodgrupaCechy = Value
    End Set
  End Property

End Class
