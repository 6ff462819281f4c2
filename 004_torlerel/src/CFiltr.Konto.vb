''' <summary>
''' Restricts rows to one off-balance account, using column names supplied to the constructor. For
''' an analytic account it matches the account id plus either the dictionary item id or a null item.
''' Otherwise it matches by prefix of the stored number value, so child accounts are included.
''' Unlike the pattern filter, it is enabled as soon as it is constructed.
''' </summary>
Public Class CFiltrKontoPoza
    Inherits CBaseFiltr

    Private mvarKonto As CKontoPozaksiegowe
    Private mvarIdKontaFieldName As String = ""
    Private mvarIdPozycjiSlownikaFieldName As String = ""
    Private mvarNrKontaValueFieldName As String = ""

    Public Sub New(ByVal lObjKonto As CKontoPozaksiegowe, ByVal lStrIdKontaFieldName As String, ByVal lStrIdPozycjiSlownikaFieldName As String, ByVal lStrNrKontaValueFieldName As String)

        mvarKonto = lObjKonto

        mvarIdKontaFieldName = lStrIdKontaFieldName
        mvarIdPozycjiSlownikaFieldName = lStrIdPozycjiSlownikaFieldName

        mvarNrKontaValueFieldName = lStrNrKontaValueFieldName

        [Is] = True

    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then

            If mvarKonto.Analityczne Then

                ' A TypKonta value other than these two cases adds no condition and no parameter.
                Select Case mvarKonto.TypKonta
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lObjSqlCommand.WhereItems.Add(mvarIdKontaFieldName & " = @IdKonta AND " & mvarIdPozycjiSlownikaFieldName & " = @IdPozycjiSlownika")

                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))

                    Case CBaseKonto.eTypKonta.Zwykle
                        ' A plain analytic account requires a null dictionary item, so rows for
                        ' dictionary items under the same account id are excluded.
                        lObjSqlCommand.WhereItems.Add(mvarIdKontaFieldName & " = @IdKonta AND " & mvarIdPozycjiSlownikaFieldName & " IS NULL")

                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                End Select
            Else
                ' The prefix length is embedded as a literal and the value is bound as a
                ' parameter. For example, NrKontaValue "00201" gives LEFT(col,5) = @NrKontaValue,
                ' which matches "00201" and "0020100003".
                lObjSqlCommand.WhereItems.Add("LEFT(" & mvarNrKontaValueFieldName & "," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue")

                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))

            End If

        End If
    End Sub

    Friend Property Konto() As CKontoPozaksiegowe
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
            ' The caption is the account number and name, separated by three spaces.
            lStrInfo = "Konto: " & mvarKonto.NrKonta & "   " & mvarKonto.Nazwa
        End If

        Return lStrInfo
    End Function
End Class
