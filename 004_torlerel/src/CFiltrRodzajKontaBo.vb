''' <summary>
''' Filter item that, for the synthetic account kind, keeps only accounts that count as synthetic;
''' the analytic kind adds no condition and only changes the caption.
''' </summary>
Public Class CFiltrRodzajKontaBo
    Inherits CBaseFiltrItem

    Private mvarValue As CKonto.eRodzajKonta = CKonto.eRodzajKonta.Syntetyczne
    Private mvarTableName As String = ""

    Public Sub New(lStrFieldName As String, lStrTableName As String)
        MyBase.New(lStrFieldName)
        mvarTableName = lStrTableName
    End Sub

    Public Property Value As CKonto.eRodzajKonta
        Get
            Return mvarValue
        End Get
        Set(ByVal value As CKonto.eRodzajKonta)
            mvarValue = value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If Value = CKonto.eRodzajKonta.Syntetyczne Then
                ' A row passes when the field is NULL, when it has an IdSlownika, or when some
                ' tbKonta row names it as IdParent; mvarTableName must be the outer table or alias
                ' whose Id the subquery correlates with.
                lObjSqlCommand.WhereItems.Add("(" + FieldName + " IS NULL OR  (NOT (IdSlownika IS NULL)) OR EXISTS (SELECT Id FROM tbKonta WHERE tbKonta.IdParent = " + mvarTableName + ".Id))")
            End If
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim lstr As String = ""
        If [Is] Then
            Select Case Value
                Case CKonto.eRodzajKonta.Syntetyczne
                    lstr = "Konta syntetyczne"
                Case CKonto.eRodzajKonta.Analityczne
                    lstr = "Konta analityczne"
            End Select
        End If
        Return lstr
    End Function

End Class
