Public Class CFiltrRozrachunkiPoza
    Inherits CBaseFiltr

    Public Enum eTypSalda
        All = 0
        Niedoplata = 1
        Nadplata = 2
    End Enum

    Private mvarOkres As COkres
    Private mvarFiltrKonto As CFiltrKontoPoza = New CFiltrKontoPoza(New CKontoPozaksiegowe(), "V_KONTA_POZA_ALL.Id", "V_KONTA_POZA_ALL.IdPozycjiSlownika", "V_KONTA_POZA_ALL.NrKontaValue")
    Private mvarSaldo As eTypSalda = eTypSalda.All
    Private mvarKwotaNiedoplaty As Decimal = 0
    ''' <summary>
    ''' The list order matches the enum values, so the selected index equals the numeric value of
    ''' the chosen type.
    ''' </summary>
    Friend Sub FillCboTypSalda(ByVal lObjCbo As Windows.Forms.ComboBox, ByVal lSelectedTyp As eTypSalda)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eTypSalda.All, "Dowolne saldo"))
        lObjCbo.Items.Add(New CListItem(eTypSalda.Niedoplata, "Tylko z niedopłatą"))
        lObjCbo.Items.Add(New CListItem(eTypSalda.Nadplata, "Tylko z nadpłatą"))
        Select Case lSelectedTyp
            Case eTypSalda.All
                lObjCbo.SelectedIndex = 0
            Case eTypSalda.Niedoplata
                lObjCbo.SelectedIndex = 1
            Case eTypSalda.Nadplata
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Starts on, with the account sub-filter on and Saldo All, so no balance condition is added
    ''' until Saldo is changed.
    ''' </summary>
    Public Sub New(ByVal lObjItem As COkres)
        MyBase.New()
        mvarOkres = lObjItem
        [Is] = True
        mvarFiltrKonto.Is = True
    End Sub

    ''' <summary>
    ''' The Rozrachunkowe condition and the period parameter are added whenever the filter is on,
    ''' whatever Saldo is.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add("(tbKontaPozaksiegowe.Rozrachunkowe = 1)")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))

            If mvarFiltrKonto.Is Then mvarFiltrKonto.UpdateSqlCommand(lObjSqlCommand)

            Select Case mvarSaldo
                Case eTypSalda.Nadplata
                    ' An overpayment means the balance, Kwota less both interest amounts with
                    ' NULLs counted as 0, is above 0.
                    lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) > 0)")
                Case eTypSalda.Niedoplata
                    ' KwotaNiedoplaty is a positive underpayment size, negated for the comparison:
                    ' 200 gives balance < -200, so a balance of exactly -200 is excluded. A value
                    ' of 0 or less falls back to any negative balance.
                    If KwotaNiedoplaty > 0 Then
                        lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) < @KwotaNiedoplaty)")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaNiedoplaty", KwotaNiedoplaty * -1))
                    Else
                        lObjSqlCommand.WhereItems.Add("(ISNULL(ROZRACH.Kwota, 0) - ISNULL(ROZRACH.KwotaOdsetek, 0) - ISNULL(ODS.KwotaOdsetek, 0) < 0)")
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The caption says "większe od" because the amount condition is strict.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lStr As String = ""
        If [Is] Then
            lStr += "Okres ksiegowy: " + mvarOkres.Nazwa
            If FiltrKonto.Is Then lStr += ControlChars.NewLine + FiltrKonto.ToText()
            Select Case mvarSaldo
                Case eTypSalda.Nadplata
                    lStr += ControlChars.NewLine & "Nadpłaty"
                Case eTypSalda.Niedoplata
                    If KwotaNiedoplaty > 0 Then
                        lStr += ControlChars.NewLine & "Niedopłaty większe od: " & Format(KwotaNiedoplaty, "### ### ##0.00")
                    Else
                        lStr += ControlChars.NewLine & "Niedopłaty"
                    End If
            End Select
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

    Friend Property Okres As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Friend Property FiltrKonto As CFiltrKontoPoza
        Get
            Return mvarFiltrKonto
        End Get
        Set(ByVal Value As CFiltrKontoPoza)
            mvarFiltrKonto = Value
        End Set
    End Property

    ''' <summary>
    ''' Used only with Saldo Niedoplata; values of 0 or less mean no minimum.
    ''' </summary>
    Friend Property KwotaNiedoplaty As Decimal
        Get
            Return mvarKwotaNiedoplaty
        End Get
        Set(ByVal Value As Decimal)
            mvarKwotaNiedoplaty = Value
        End Set
    End Property

End Class
