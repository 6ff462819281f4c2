''' <summary>
''' Restricts entry rows to one regular account (CKonto) using the fixed columns IdKonta,
''' IdPozycjiSlownika and NrKontaValue. An analytic account is matched by id plus dictionary item,
''' or by id plus a null item. Any other account is matched by the leading characters of its number
''' value, so its sub-accounts are included. [Is] is left for the caller to set.
''' </summary>
Public Class CFiltrKontoZapisy
    Inherits CBaseFiltr

    Private mvarKonto As CKonto

    Public Sub New(ByVal lObjKonto As CKonto)
        mvarKonto = lObjKonto
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If mvarKonto.Analityczne Then
                ' Only PozycjaSlownika and Zwykle produce a condition; any other type adds
                ' nothing.
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika


                        lObjSqlCommand.WhereItems.Add("IdKonta = @IdKonta AND IdPozycjiSlownika = @IdPozycjiSlownika")

                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        lObjSqlCommand.WhereItems.Add("IdKonta = @IdKonta AND IdPozycjiSlownika IS NULL")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                End Select
            Else
                ' For example, a value of length 3 such as "201" becomes LEFT(NrKontaValue,3) =
                ' @NrKontaValue.
                lObjSqlCommand.WhereItems.Add("LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replacing the account takes effect on the next UpdateSqlCommand or ToText call, because both
    ''' read mvarKonto at call time.
    ''' </summary>
    Public Property Konto() As CKonto
        Get
            Return mvarKonto
        End Get
        Set(ByVal Value As CKonto)
            mvarKonto = Value
        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        If [Is] Then
            lStrInfo = "Konto: " & mvarKonto.NrKonta & "   " & mvarKonto.Nazwa
        End If

        Return lStrInfo
    End Function

End Class
