''' <summary>
''' CFiltrKwota compares a decimal column with a value, using one of five comparison operators.
''' CFiltrObrotySalda builds the condition for a turnover-and-balance query over one accounting
''' period. It binds a year-month range running from the start of the period's year to the period
''' itself. It then chooses synthetic accounts, analytic leaf accounts, or one dictionary-bound
''' account. In the analytic case it delegates to nested account sub-filters, whose own [Is] flags
''' decide which of them contribute. ToText follows the same branches, so the caption describes
''' exactly what was filtered.
''' </summary>
Public Class CFiltrKwota
    Inherits CBaseFiltrItem

    Private mvarValue As Decimal
    Private mvarParameterName As String = ""
    Private mvarZnak As eZnak

    ''' <summary>
    ''' The numeric values fix the order of the operators. Note that WiekszyRowny is 3 and Wiekszy
    ''' is 4.
    ''' </summary>
    Public Enum eZnak
        eZnakMniejszy = 0
        eZnakMniejszyRowny = 1
        eZnakRowny = 2
        eZnakWiekszyRowny = 3
        eZnakWiekszy = 4
    End Enum

    ''' <summary>
    ''' The parameter name is given without "@", which UpdateSqlCommand prefixes. Two amount filters
    ''' on one command therefore need distinct names, because each adds its own parameter.
    ''' </summary>
    Public Sub New(ByVal lStrFieldName As String, ByVal lStrParameterName As String, ByVal lZnak As eZnak)
        MyBase.New(lStrFieldName)

        mvarParameterName = lStrParameterName
        mvarZnak = lZnak
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' A mvarZnak value outside the enum adds no WHERE item, but the parameter below is
            ' still added.
            Select Case mvarZnak
                Case eZnak.eZnakMniejszy
                    lObjSqlCommand.WhereItems.Add(FieldName & " < @" & mvarParameterName)
                Case eZnak.eZnakMniejszyRowny
                    lObjSqlCommand.WhereItems.Add(FieldName & " <= @" & mvarParameterName)
                Case eZnak.eZnakRowny
                    lObjSqlCommand.WhereItems.Add(FieldName & " = @" & mvarParameterName)
                Case eZnak.eZnakWiekszy
                    lObjSqlCommand.WhereItems.Add(FieldName & " > @" & mvarParameterName)
                Case eZnak.eZnakWiekszyRowny
                    lObjSqlCommand.WhereItems.Add(FieldName & " >= @" & mvarParameterName)
            End Select

            ' Value is read at call time, so it must be assigned before the command is built.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & mvarParameterName, Value))
        End If
    End Sub

    Public Property Value() As Decimal
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Decimal)
            mvarValue = Value
        End Set
    End Property

End Class
Public Class CFiltrObrotySalda
    Inherits CBaseFiltr

    Private mvarOkres As COkres
    ''' <summary>
    ''' The default is Syntetyczne, so a fresh filter lists synthetic accounts until RodzajKont is
    ''' changed.
    ''' </summary>
    Private mvarRodzajKont As CKonto.eRodzajKonta = CKonto.eRodzajKonta.Syntetyczne
    ''' <summary>
    ''' Each sub-filter starts with placeholder accounts, so none of them is ever Nothing. Their
    ''' column names match the tbKonta and V_KONTA_ALL aliases used in the query.
    ''' </summary>
    Private mvarFiltrKontoSl As CFiltrKonto = New CFiltrKonto(New CKonto(), "Id", "IdPozycjiSlownika", "NrKontaValue")
    Private mvarFiltrKontoOdDo As CFiltrKontoOdDo = New CFiltrKontoOdDo(New CKonto(), New CKonto(), "tbKonta.NrKontaValue")
    Private mvarFiltrKontoPattern As CFiltrKontoPattern = New CFiltrKontoPattern("", "tbKonta.NrKontaValue")
    Private mvarSlownikiAll As CFiltrYesNo = New CFiltrYesNo("")
    Public BoSaldami As Boolean = False

    ''' <summary>
    ''' The outer filter is switched on, and the dictionary, pattern and SlownikiAll sub-filters are
    ''' switched off. The range sub-filter keeps the state it was given at construction.
    ''' </summary>
    Public Sub New(ByVal lObjItem As COkres)
        mvarOkres = lObjItem
        [Is] = True
        mvarFiltrKontoSl.Is = False
        mvarFiltrKontoPattern.Is = False
        mvarSlownikiAll.Is = False
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The lower bound is the year formatted to four digits with "00" appended. For
            ' example, year 1234 gives 123400, which sorts before month 01 of that year, while
            ' RokMiesiac is the inclusive upper bound.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", CInt(Format(mvarOkres.Rok, "0000") & "00")))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))


            ' Both period parameters are added whatever the account kind, so the query text must
            ' reference them.
            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    ' Synthetic accounts are those that are top-level, are linked to a dictionary,
                    ' or have at least one child account.
                    lObjSqlCommand.WhereItems.Add("(IdParent IS NULL OR NOT tbKonta.IdSlownika IS NULL OR EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id))")
                Case CKonto.eRodzajKonta.Analityczne
                    If mvarFiltrKontoSl.Is Then
                        ' In dictionary mode only the Id of FiltrKontoSl.Konto is used, and the
                        ' range and pattern sub-filters are ignored.
                        lObjSqlCommand.WhereItems.Add("(V_KONTA_ALL.IdPozycjiSlownika > 0) AND (V_KONTA_ALL.Id = @IdKonta)")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarFiltrKontoSl.Konto.Id))
                    Else
                        ' Analytic mode keeps leaf accounts only. The range and pattern
                        ' sub-filters can both be active, and each adds its own WHERE item.
                        lObjSqlCommand.WhereItems.Add("(NOT EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id))")
                        If FiltrKontoOdDo.Is Then
                            FiltrKontoOdDo.UpdateSqlCommand(lObjSqlCommand)
                        End If
                        If FiltrKontoPattern.Is Then
                            FiltrKontoPattern.UpdateSqlCommand(lObjSqlCommand)
                        End If
                    End If
                ' AnalityczneAll adds no account condition, so only the period parameters are
                ' bound.
                Case CKonto.eRodzajKonta.AnalityczneAll
            End Select

        End If

    End Sub

    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        If [Is] Then
            lStrInfo &= "Okres ksiegowy: " & mvarOkres.Nazwa

            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    lStrInfo &= vbCrLf & "Konta syntetyczne"
                Case CKonto.eRodzajKonta.Analityczne
                    If FiltrKontoSl.Is Then
                        lStrInfo &= vbCrLf & FiltrKontoSl.ToText
                    Else
                        lStrInfo &= vbCrLf & "Konta analityczne"
                        If FiltrKontoOdDo.Is Then
                            lStrInfo &= vbCrLf & FiltrKontoOdDo.ToText
                        End If
                        If FiltrKontoPattern.Is Then
                            lStrInfo &= vbCrLf & FiltrKontoPattern.ToText
                        End If
                    End If
                Case CKonto.eRodzajKonta.AnalityczneAll
                    lStrInfo &= vbCrLf & "Wszystkie konta"
            End Select

        End If
        Return lStrInfo
    End Function


    Public Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Public Property RodzajKont() As CKonto.eRodzajKonta
        Get
            Return mvarRodzajKont
        End Get
        Set(ByVal Value As CKonto.eRodzajKonta)
            ' Switching to Syntetyczne turns off the dictionary sub-filter so that it does not
            ' persist. Switching back to Analityczne does not turn it on again.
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

    Friend Property FiltrKontoOdDo() As CFiltrKontoOdDo
        Get
            Return mvarFiltrKontoOdDo
        End Get
        Set(ByVal value As CFiltrKontoOdDo)
            mvarFiltrKontoOdDo = value
        End Set
    End Property

    Friend Property FiltrKontoPattern() As CFiltrKontoPattern
        Get
            Return mvarFiltrKontoPattern
        End Get
        Set(ByVal Value As CFiltrKontoPattern)
            mvarFiltrKontoPattern = Value
        End Set
    End Property

    Friend Property SlownikiAll() As CFiltrYesNo
        Get
            Return mvarSlownikiAll
        End Get
        Set(ByVal Value As CFiltrYesNo)
            mvarSlownikiAll = Value
        End Set
    End Property
End Class
