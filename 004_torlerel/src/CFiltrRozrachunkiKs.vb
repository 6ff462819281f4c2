Public Class CFiltrRozrachunkiKs
    Inherits CBaseFiltr

    Public Enum eTypSalda
        All = 0
        Niedoplata = 1
        Nadplata = 2
        ZOdsetkami = 3
    End Enum

    Private mvarOkres As COkres
    Private mvarFiltrKonto As CFiltrKonto = New CFiltrKonto(new CKonto(), "V_KONTA_ALL.Id", "V_KONTA_ALL.IdPozycjiSlownika", "V_KONTA_ALL.NrKontaValue")
    Private mvarSaldo As eTypSalda = eTypSalda.All
    ''' <summary>
    ''' Both amount filters get an empty field name; this class never calls their own
    ''' UpdateSqlCommand and works only with their Is and Value.
    ''' </summary>
    Private mvarFiltrKwotaOd As CFiltrKwota = New CFiltrKwota("", "KwotaOd", CFiltrKwota.eZnak.eZnakWiekszyRowny)
    Private mvarFiltrKwotaDo As CFiltrKwota = New CFiltrKwota("", "KwotaDo", CFiltrKwota.eZnak.eZnakMniejszyRowny)

    ''' <summary>
    ''' Items are added in enum order, so each value's list index equals its numeric value; a value
    ''' outside the enum leaves nothing selected after Clear.
    ''' </summary>
    Friend Sub FillCboTypSalda(ByVal lObjCbo As Windows.Forms.ComboBox, ByVal lSelectedTyp As eTypSalda)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eTypSalda.All, "Dowolne saldo"))
        lObjCbo.Items.Add(New CListItem(eTypSalda.Niedoplata, "Tylko z niedopłatą"))
        lObjCbo.Items.Add(New CListItem(eTypSalda.Nadplata, "Tylko z nadpłatą"))
        lObjCbo.Items.Add(New CListItem(eTypSalda.ZOdsetkami, "Tylko z odsetkami"))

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

    ''' <summary>
    ''' The filter and its account sub-filter start on, while Saldo starts as All and
    ''' PominNieAktywne as False, so no balance or active-only condition is added until they are
    ''' changed.
    ''' </summary>
    Public Sub New(ByVal lObjItem As COkres)
        MyBase.New()
        mvarOkres = lObjItem
        [Is] = True
        mvarFiltrKonto.Is = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add("(tbKonta.Rozrachunkowe = 1)")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))
            If mvarFiltrKonto.Is Then mvarFiltrKonto.UpdateSqlCommand(lObjSqlCommand)
            If FiltrEmailSendOplaty.Is Then FiltrEmailSendOplaty.UpdateSqlCommand(lObjSqlCommand)
            If PominNieAktywne Then
                lObjSqlCommand.WhereItems.Add("(tbPozycjeSlownikow.Akt = 1)")
            End If

            ' The balance is Kwota minus both interest amounts, with NULLs counted as 0. Above 0
            ' is an overpayment and below 0 an underpayment; ZOdsetkami keeps rows whose two
            ' interest amounts do not sum to 0.
            Select Case mvarSaldo
                Case eTypSalda.Nadplata
                    lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) > 0)")
                Case eTypSalda.Niedoplata
                    lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) < 0)")
                    If FiltrKwotaOd.Is Or FiltrKwotaDo.Is Then
                        If FiltrKwotaOd.Is Then
                            ' A zero or negative lower bound is raised to 0.01 and written back
                            ' into FiltrKwotaOd, so a later ToText shows the adjusted value.
                            If FiltrKwotaOd.Value <= 0 Then FiltrKwotaOd.Value = 0.01D
                            lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) <= @KwotaOd)")
                            ' Amounts are entered as positive underpayments and negated to match
                            ' the negative balance. KwotaOd 100 gives balance <= -100, at least
                            ' 100 underpaid; KwotaDo 500 gives balance >= -500, at most 500
                            ' underpaid.
                            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaOd", FiltrKwotaOd.Value * -1))
                        End If
                        If FiltrKwotaDo.Is Then
                            lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) >= @KwotaDo)")
                            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaDo", FiltrKwotaDo.Value * -1))
                        End If
                    End If
                Case eTypSalda.ZOdsetkami
                    lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.KwotaOdsetek, 0) + ISNULL(ODS.KwotaOdsetek, 0) <> 0)")
            End Select
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim lStr As String = ""
        If [Is] Then
            lStr += "Okres ksiegowy: " + mvarOkres.Nazwa
            If FiltrKonto.Is Then lStr += ControlChars.NewLine + FiltrKonto.ToText()
            Select Case mvarSaldo
                Case eTypSalda.Nadplata
                    lStr += ControlChars.NewLine & "Nadpłaty"
                Case eTypSalda.Niedoplata
                    lStr += ControlChars.NewLine & "Niedopłaty"
                    ' Amount bounds are shown only under Niedopłaty, the only case in which
                    ' UpdateSqlCommand applies them.
                    If FiltrKwotaOd.Is Then lStr += " od: " & Format(FiltrKwotaOd.Value, "### ### ##0.00")
                    If FiltrKwotaDo.Is Then lStr += " do: " & Format(FiltrKwotaDo.Value, "### ### ##0.00")
                Case eTypSalda.ZOdsetkami
                    lStr += ControlChars.NewLine & "Tylko z odsetkami"
            End Select
            ' Only Yes and No produce a line; any other value of the flag adds nothing to the
            ' caption.
            If FiltrEmailSendOplaty.Is Then
                Select Case FiltrEmailSendOplaty.Value
                    Case CApp.YesNo.Yes
                        lStr += ControlChars.NewLine + "Tylko odbiorcy e-mail"
                    Case CApp.YesNo.No
                        lStr += ControlChars.NewLine + "Tylko odbiorcy wydruków"
                End Select
            End If
            If PominNieAktywne Then
                lStr += ControlChars.NewLine + "Tylko konta aktywne"
            End If
        End If

        Return lStr
    End Function

    Friend Property Saldo As eTypSalda
        Get
            Return mvarSaldo
        End Get
        Set(ByVal Value As eTypSalda)
            mvarSaldo = Value
        End Set
    End Property

    Public Property Okres As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Friend Property FiltrKonto As CFiltrKonto
        Get
            Return mvarFiltrKonto
        End Get
        Set(ByVal Value As CFiltrKonto)
            mvarFiltrKonto = Value
        End Set
    End Property

    Friend Property FiltrKwotaOd As CFiltrKwota
        Get
            Return mvarFiltrKwotaOd
        End Get
        Set(ByVal Value As CFiltrKwota)
            mvarFiltrKwotaOd = Value
        End Set
    End Property

    Friend Property FiltrKwotaDo As CFiltrKwota
        Get
            Return mvarFiltrKwotaDo
        End Get
        Set(ByVal Value As CFiltrKwota)
            mvarFiltrKwotaDo = Value
        End Set
    End Property

    Public FiltrEmailSendOplaty As CFiltrYesNo = New CFiltrYesNo("tbPozycjeSlownikow.EmailSendOplaty")

    Public PominNieAktywne As Boolean = False

End Class
