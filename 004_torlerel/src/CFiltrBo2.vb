''' <summary>
''' Builds period and account-kind conditions for a query on tbKonta rows. When enabled,
''' UpdateSqlCommand binds a year-month range and adds a WHERE fragment chosen by RodzajKont, and
''' ToText renders the same settings as lines. The CFiltrKonto sub-filter narrows the Analityczne
''' case to one account only while its own Is is on.
''' </summary>
Public Class CFiltrBo2
    Inherits CBaseFiltr

    Private mvarOkres As COkres
    Private mvarRodzajKont As CKonto.eRodzajKonta = CKonto.eRodzajKonta.Syntetyczne
    Private mvarFiltrKontoSl As New CFiltrKonto(New CKonto, "Id", "IdPozycjiSlownika", "NrKontaValue")
    Private mvarSlownikiAll As New CFiltrYesNo("")
    Private mvarZespol As String = ""

    ''' <summary>
    ''' The filter starts enabled with Zespol "0" and both sub-filters off, so the default query
    ''' takes the Syntetyczne branch.
    ''' </summary>
    Public Sub New(ByVal lObjOkresBo As COkres)
        mvarZespol = "0"
        mvarOkres = lObjOkresBo
        Me.Is = True
        mvarFiltrKontoSl.Is = False
        mvarSlownikiAll.Is = False
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            ' The lower bound is the year padded to four digits followed by "00": for Rok 5 the
            ' text is "000500", bound as 500. The upper bound is the period's RokMiesiac as is;
            ' neither is used by a WHERE item added here.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", CInt(Format(mvarOkres.Rok, "0000") & "00")))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))
            ' AnalityczneAll adds nothing, and Slownikowe matches no case, so both leave the query
            ' without an account-kind condition.
            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    ' Keeps rows with no parent, rows with an IdSlownika, or rows that are the
                    ' IdParent of some other tbKonta row.
                    lObjSqlCommand.WhereItems.Add("(IdParent IS NULL OR NOT tbKonta.IdSlownika IS NULL OR EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id))")

                Case CKonto.eRodzajKonta.Analityczne
                    ' With the sub-filter on, it keeps rows with IdPozycjiSlownika > 0 for the one
                    ' account bound as @IdKonta. Otherwise it keeps only rows that no row names as
                    ' IdParent.
                    If mvarFiltrKontoSl.Is Then
                        lObjSqlCommand.WhereItems.Add("(V_KONTA_ALL.IdPozycjiSlownika > 0) AND (V_KONTA_ALL.Id = @IdKonta)")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarFiltrKontoSl.Konto.Id))
                    Else
                        lObjSqlCommand.WhereItems.Add("(NOT EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id))")
                    End If

                Case CKonto.eRodzajKonta.AnalityczneAll
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Produces one line per setting joined by vbCrLf, or an empty string when Is is off. Zespol is
    ''' printed whenever it is non-empty, which includes the constructor's "0".
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim strRet As String = ""
        If Me.Is Then
            strRet = strRet & "Okres ksiegowy: " & mvarOkres.Nazwa
            If Me.Zespol <> "" Then strRet = strRet & vbCrLf & "Konta zespołu: " & Me.Zespol
            Select Case RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    strRet = strRet & vbCrLf & "Konta syntetyczne"
                Case CKonto.eRodzajKonta.Analityczne, CKonto.eRodzajKonta.Slownikowe
                    If FiltrKontoSl.Is Then
                        strRet = strRet & vbCrLf & FiltrKontoSl.ToText
                    Else
                        strRet = strRet & vbCrLf & "Konta analityczne"
                    End If
                Case CKonto.eRodzajKonta.AnalityczneAll
                    strRet = strRet & vbCrLf & "Wszystkie konta"
            End Select
        End If
        Return strRet
    End Function

    Public Property Zespol() As String
        Get
            Return mvarZespol
        End Get
        Set(ByVal Value As String)
            mvarZespol = Value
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
    Public Property RodzajKont() As CKonto.eRodzajKonta
        Get
            Return mvarRodzajKont
        End Get
        Set(ByVal Value As CKonto.eRodzajKonta)
            mvarRodzajKont = Value
            ' Choosing Syntetyczne switches the account sub-filter off, so a stale account choice
            ' is not shown by ToText.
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

    Friend Property SlownikiAll() As CFiltrYesNo
        Get
            Return mvarSlownikiAll
        End Get
        Set(ByVal Value As CFiltrYesNo)
            mvarSlownikiAll = Value
        End Set
    End Property
End Class
