''' <summary>
''' Applies the same off-balance account restriction as CFiltrKontoPoza, but against the fixed
''' columns IdKonta, IdPozycjiSlownika and NrKontaValue. An analytic account is matched by id and
''' dictionary item (or null item), and any other account by number prefix. The constructor does not
''' set [Is], so callers enable the filter themselves.
''' </summary>
Public Class CFiltrKontoPozaZapisy
    Inherits CBaseFiltr

    Private mvarKonto As CKontoPozaksiegowe

    Public Sub New(ByVal lObjKonto As CKontoPozaksiegowe)
        mvarKonto = lObjKonto
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If mvarKonto.Analityczne Then
                ' An unlisted TypKonta leaves the command unchanged.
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
                ' Prefix match: the length of mvarKonto.NrKontaValue decides how many leading
                ' characters of the column are compared.
                lObjSqlCommand.WhereItems.Add("LEFT(NrKontaValue," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If
        End If

    End Sub

    ''' <summary>
    ''' This property is Public, whereas the equivalent property on CFiltrKontoPoza is Friend.
    ''' </summary>
    Public Property Konto() As CKontoPozaksiegowe
        Get
            Return mvarKonto
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)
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
