Public Class CFiltrRozrachunkiKsSlAll
  Inherits CBaseFiltr

  ''' <summary>
  ''' These values equal the item ids and combo indexes used in FillCboTypSalda, so the two must be
  ''' kept in step.
  ''' </summary>
  Public Enum eTypSalda
    All = 0
    Niedoplata = 1
    Nadplata = 2
    ZOdsetkami = 3
  End Enum

  Public Sub New(ByVal lObjItem As COkres)
    MyBase.New()

    Me.mvarOkres = lObjItem
    Me.Is = True
  End Sub

  ''' <summary>
  ''' Refills the combo with four items whose ids and positions equal the eTypSalda values. A value
  ''' outside the enum matches no case and sets no selection.
  ''' </summary>
  Friend Sub FillCboTypSalda(ByVal lObjCbo As ComboBox, ByVal lSelectedTyp As eTypSalda)

    lObjCbo.Items.Clear()

    lObjCbo.Items.Add(New CListItem(0, "Dowolne saldo"))
    lObjCbo.Items.Add(New CListItem(1, "Tylko z niedopłatą"))
    lObjCbo.Items.Add(New CListItem(2, "Tylko z nadpłatą"))
    lObjCbo.Items.Add(New CListItem(3, "Tylko z odsetkami"))

    Select Case lSelectedTyp
      Case eTypSalda.All
        lObjCbo.SelectedIndex = 0
      Case eTypSalda.Niedoplata
        lObjCbo.SelectedIndex = 1
      Case eTypSalda.Nadplata
        lObjCbo.SelectedIndex = 2
      Case eTypSalda.ZOdsetkami
        lObjCbo.SelectedIndex = 3
    End Select
  End Sub

  Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
    Dim lObjKonto As CKonto
    Dim lStrKonta As String = ""


    If Me.Is Then
      lObjSqlCommand.WhereItems.Add("(tbKonta.Rozrachunkowe = 1)")
      ' Okres must be set; the period's RokMiesiac reaches the query as the @RokMiesiacDo upper
      ' bound.
      lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", Me.mvarOkres.RokMiesiac))

      '25.03.2013 FILTRY NA KONTA
      If Not IsNothing(Me.mvarCollKonta) AndAlso Me.mvarCollKonta.Count > 0 Then

        ' Builds an OR chain of account ids. For example, accounts 5 and 7 give (V_KONTA_ALL.Id =
        ' 5 OR V_KONTA_ALL.Id = 7). An empty or Nothing collection adds no account condition.
        For Each lObjKonto In Me.mvarCollKonta
          lStrKonta = lStrKonta & IIf(lStrKonta = "", "", " OR ") & "V_KONTA_ALL.Id = " & lObjKonto.Id
        Next

        lObjSqlCommand.WhereItems.Add("(" & lStrKonta & ")")
      End If

      If Me.FiltrEmailSendOplaty.Is Then Me.FiltrEmailSendOplaty.UpdateSqlCommand(lObjSqlCommand)
      If Me.FiltrPozycjaSlownika.Is Then Me.FiltrPozycjaSlownika.UpdateSqlCommand(lObjSqlCommand)

      ' The balance is the ROZRACH amount minus the interest from ROZRACH and from ODS. The All
      ' setting adds no balance condition.
      Select Case Me.mvarSaldo
        Case eTypSalda.Nadplata
          lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) > 0)")

        Case eTypSalda.Niedoplata
          lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) < 0)")


          '08.08.2013 filtr na kwotę
          If ((Me.FiltrKwotaOd.Is) Or (Me.FiltrKwotaDo.Is)) Then
            ' Amounts are entered as positive numbers and negated for the query. For example,
            ' KwotaOd 100 and KwotaDo 500 become @KwotaOd -100 and @KwotaDo -500, which keeps
            ' balances from -500 to -100, that is, underpayments from 100 to 500.
            If (Me.FiltrKwotaOd.Is) Then
              ' A lower bound of zero or less is replaced by 0.01 and written back into the
              ' filter, so later ToText calls show the raised value.
              If Decimal.Compare(Me.FiltrKwotaOd.Value, 0) <= 0 Then Me.FiltrKwotaOd.Value = 0.01D
              lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) <= @KwotaOd)")
              'w bazie mamy to zapisane ujemnymi liczbami, zatem odwracamy aby łatwiej było wpisywać użytkownikom
              lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaOd", Decimal.Multiply(Me.FiltrKwotaOd.Value, -1)))
            End If

            If (Me.FiltrKwotaDo.Is) Then
              lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) >= @KwotaDo)")
              'w bazie mamy to zapisane ujemnymi liczbami, zatem odwracamy aby łatwiej było wpisywać użytkownikom
              lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaDo", Decimal.Multiply(Me.FiltrKwotaDo.Value, -1)))
            End If

          End If

        Case eTypSalda.ZOdsetkami
          ' Keeps rows with nonzero interest from either source, whatever the sign of the balance.
          lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) <> 0)")
      End Select
    End If
  End Sub

  Public Overrides Function ToText() As String
    Dim lStrOpis As String
    Dim lObjKonto As CKonto

    lStrOpis = ""

    If Me.Is Then

      ' Okres must be set while the filter is on, because its Nazwa opens the description.
      lStrOpis = lStrOpis & "Okres ksiegowy: " & Me.mvarOkres.Nazwa

      If Not IsNothing(Me.mvarCollKonta) AndAlso Me.mvarCollKonta.Count > 0 Then


        For Each lObjKonto In Me.mvarCollKonta
          lStrOpis = lStrOpis & vbCrLf & lObjKonto.Nazwa
        Next
      End If

      Select Case Me.mvarSaldo
        Case eTypSalda.Nadplata
          lStrOpis = lStrOpis & vbCrLf & "Nadpłaty"
        Case eTypSalda.Niedoplata
          lStrOpis = lStrOpis & vbCrLf & "Niedopłaty"


          '08.08.2013 filtr na kwotę
          If (Me.FiltrKwotaOd.Is) Then
            ' The bounds are shown positive, as entered, not negated as in the SQL.
            lStrOpis = lStrOpis & " od: " & Format(Me.FiltrKwotaOd.Value, "### ### ##0.00")
          End If

          If (Me.FiltrKwotaDo.Is) Then
            lStrOpis = lStrOpis & " do: " & Format(Me.FiltrKwotaDo.Value, "### ### ##0.00")
          End If

        Case eTypSalda.ZOdsetkami
          lStrOpis = lStrOpis & vbCrLf & "Tylko z odsetkami"

      End Select

      ' Only Yes and No add text, and the dictionary-entry child is not described at all.
      If (Me.FiltrEmailSendOplaty.Is) Then
        Select Case Me.FiltrEmailSendOplaty.Value
          Case CApp.YesNo.Yes
            lStrOpis = lStrOpis & vbCrLf & "Tylko odbiorcy e-mail"
          Case CApp.YesNo.No
            lStrOpis = lStrOpis & vbCrLf & "Tylko odbiorcy wydruków"
        End Select
      End If

    End If

    Return lStrOpis
  End Function

  Friend Property Saldo() As eTypSalda
    Get
      Return mvarSaldo
    End Get
    Set(ByVal Value As eTypSalda)
      mvarSaldo = Value
    End Set
  End Property

  Public Property Okres() As COkres
    Get
      Return mvarOkres
    End Get
    Set(ByVal Value As COkres)
      mvarOkres = Value
    End Set
  End Property

  '08.08.2013 filtr na kwotę
  Friend Property FiltrKwotaOd() As CFiltrKwota
    Get
      Return mvarFiltrKwotaOd
    End Get
    Set(ByVal Value As CFiltrKwota)
      mvarFiltrKwotaOd = Value
    End Set
  End Property

  '08.08.2013 filtr na kwotę
  Friend Property FiltrKwotaDo() As CFiltrKwota
    Get
      Return mvarFiltrKwotaDo
    End Get
    Set(ByVal Value As CFiltrKwota)
      mvarFiltrKwotaDo = Value
    End Set
  End Property

  '25.03.2013 Filtry na konta. Zamieniamy kolekcje ksiag na konta
  Friend Property Konta() As Collection
    Get
      Return mvarCollKonta
    End Get
    Set(ByVal Value As Collection)
      mvarCollKonta = Value
    End Set
  End Property

  Private mvarOkres As COkres
  ''' <summary>
  ''' Starts as an empty collection, so no account condition applies until accounts are added or the
  ''' collection is replaced.
  ''' </summary>
  Private mvarCollKonta As New Collection
  Private mvarSaldo As eTypSalda = eTypSalda.All

  '08.08.2013 filtr na kwotę
  Private mvarFiltrKwotaOd As New CFiltrKwota("", "KwotaOd", CFiltrKwota.eZnak.eZnakWiekszyRowny)
  Private mvarFiltrKwotaDo As New CFiltrKwota("", "KwotaDo", CFiltrKwota.eZnak.eZnakMniejszyRowny)
  Public FiltrEmailSendOplaty As New CFiltrYesNo("tbPozycjeSlownikow.EmailSendOplaty")
  Public FiltrPozycjaSlownika As New CFiltrDbObject("tbPozycjeSlownikow.Id", New CPozycjaSlownika, "", "tbPozycjeSlownikow_Id")

End Class
