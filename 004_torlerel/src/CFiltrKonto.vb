''' <summary>
''' Restricts rows to one ledger account using column names supplied by the caller, so the same
''' filter can work over different tables. An analytic account is matched exactly by its id.
''' Depending on the account type, that match also requires a dictionary-entry id or a NULL entry
''' column. A non-analytic account is matched by prefix on its account-number value. The filter is
''' active from construction.
''' </summary>
Public Class CFiltrKonto
    Inherits CBaseFiltr

    Private mvarKonto As CKonto
    Private mvarIdKontaFieldName As String = ""
    Private mvarIdPozycjiSlownikaFieldName As String = ""
    Private mvarNrKontaValueFieldName As String = ""

    Sub New(lObjKonto As CKonto, lStrIdKontaFieldName As String, lStrIdPozycjiSlownikaFieldName As String, lStrNrKontaValueFieldName As String)
        mvarKonto = lObjKonto
        mvarIdKontaFieldName = lStrIdKontaFieldName
        mvarIdPozycjiSlownikaFieldName = lStrIdPozycjiSlownikaFieldName
        mvarNrKontaValueFieldName = lStrNrKontaValueFieldName
        Me.Is = True
    End Sub

    ''' <summary>
    ''' The parameter names are fixed literals, so two instances applied to one command would add
    ''' the same names.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            If mvarKonto.Analityczne Then
                Select Case mvarKonto.TypKonta
                    ' Dictionary-entry accounts need both the account id and the entry id to
                    ' match. A plain account requires the entry column to be NULL. Any other
                    ' account type adds no condition at all.
                    Case CBaseKonto.eTypKonta.PozycjaSlownika
                        lObjSqlCommand.WhereItems.Add(mvarIdKontaFieldName & " = @IdKonta AND " & mvarIdPozycjiSlownikaFieldName & " = @IdPozycjiSlownika")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdPozycjiSlownika", mvarKonto.IdPozycjiSlownika))
                    Case CBaseKonto.eTypKonta.Zwykle
                        lObjSqlCommand.WhereItems.Add(mvarIdKontaFieldName & " = @IdKonta AND " & mvarIdPozycjiSlownikaFieldName & " IS NULL")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKonto.Id))
                End Select
            Else
                ' This is a prefix match. For a NrKontaValue of "201" the clause becomes
                ' LEFT(column,3) = @NrKontaValue, so every stored value starting with those three
                ' characters matches.
                lObjSqlCommand.WhereItems.Add("LEFT(" & mvarNrKontaValueFieldName & "," & Len(mvarKonto.NrKontaValue) & ") = @NrKontaValue")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
            End If
        End If
    End Sub

    Public Property Konto() As CKonto
        Get
            Konto = mvarKonto
        End Get
        Set(Value As CKonto)
            mvarKonto = Value
        End Set
    End Property

    ''' <summary>
    ''' Number and name are separated by three spaces, and an inactive filter gives an empty string.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.Is Then
            lStrT = "Konto: " & mvarKonto.NrKonta & "   " & mvarKonto.Nazwa
        End If

        Return lStrT
    End Function

    Friend Property IdKontaFieldName() As String
        Get
            IdKontaFieldName = mvarIdKontaFieldName
        End Get
        Set(Value As String)
            mvarIdKontaFieldName = Value
        End Set
    End Property

    Friend Property IdPozycjiSlownikaFieldName() As String
        Get
            IdPozycjiSlownikaFieldName = mvarIdPozycjiSlownikaFieldName
        End Get
        Set(Value As String)
            mvarIdPozycjiSlownikaFieldName = Value
        End Set
    End Property

    Friend Property NrKontaValueFieldName() As String
        Get
            NrKontaValueFieldName = mvarNrKontaValueFieldName
        End Get
        Set(Value As String)
            mvarNrKontaValueFieldName = Value
        End Set
    End Property
End Class
