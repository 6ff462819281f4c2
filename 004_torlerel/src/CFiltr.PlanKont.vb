''' <summary>
''' Filters a chart-of-accounts query to synthetic accounts, analytic leaf accounts, or a single
''' dictionary-bound account chosen through the FiltrKontoSl sub-filter. The filter is enabled at
''' construction with the sub-filter off. RodzajKont decides which branch UpdateSqlCommand and
''' ToText take. Setting RodzajKont to Syntetyczne also turns the sub-filter off.
''' </summary>
Public Class CFiltrPlanKont
    Inherits CBaseFiltr


    ''Podstawa filtra
    Private mvarRodzajKont As CKonto.eRodzajKonta = CKonto.eRodzajKonta.Syntetyczne


    ''Filtr
    Private mvarFiltrKontoSl As CFiltrKonto = New CFiltrKonto(New CKonto, "Id", "IdPozycjiSlownika", "NrKontaValue")

    ''' <summary>
    ''' The sub-filter is disabled first, so a new filter means "synthetic accounts" with no
    ''' dictionary restriction.
    ''' </summary>
    Public Sub New()
        mvarFiltrKontoSl.Is = False

        [Is] = True

    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    ' A synthetic account is one that is top-level, is linked to a dictionary, or
                    ' has child accounts in tbKonta.
                    lObjSqlCommand.WhereItems.Add("(tbKonta.IdParent IS NULL) OR (NOT (tbKonta.IdSlownika IS NULL)) OR EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id) ")
                Case CKonto.eRodzajKonta.Analityczne
                    If mvarFiltrKontoSl.Is Then
                        ' The V_KONTA_ALL alias must be present in the query. Only the account Id
                        ' of the sub-filter is used.
                        lObjSqlCommand.WhereItems.Add("(V_KONTA_ALL.IdPozycjiSlownika > 0) AND (V_KONTA_ALL.Id = @IdKonta) ")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarFiltrKontoSl.Konto.Id))
                    Else
                        ' Without a dictionary account, only leaf accounts are kept (those that no
                        ' other row names as parent).
                        lObjSqlCommand.WhereItems.Add("NOT EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id)")
                    End If
            End Select
        End If
    End Sub


    Public Overrides Function ToText() As String
        Dim lInfo As String = ""

        If [Is] Then
            ' A RodzajKont outside these two cases yields an empty caption, matching the absence
            ' of any condition in UpdateSqlCommand.
            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    lInfo = "Konta syntetyczne"
                Case CKonto.eRodzajKonta.Analityczne
                    If FiltrKontoSl.Is Then
                        lInfo = FiltrKontoSl.ToText
                    Else
                        lInfo = "Konta analityczne"
                    End If
            End Select
        End If
        Return lInfo
    End Function

#Region "Properties"
    Public Property RodzajKont() As CKonto.eRodzajKonta
        Get
            Return mvarRodzajKont
        End Get
        Set(ByVal Value As CKonto.eRodzajKonta)
            mvarRodzajKont = Value
            If mvarRodzajKont = CKonto.eRodzajKonta.Syntetyczne Then
                mvarFiltrKontoSl.Is = False
            End If

        End Set
    End Property

    Friend Property FiltrKontoSl() As CFiltrKonto
        Get
            Return mvarFiltrKontoSl
        End Get
        Set(ByVal Value As CFiltrKonto)
            mvarFiltrKontoSl = Value
        End Set
    End Property
#End Region

End Class
