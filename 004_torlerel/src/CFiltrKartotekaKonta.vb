''' <summary>
''' Filters the entries of one ledger account over a period range and, optionally, a document-date
''' range, and records how the account card should be grouped. The constructor switches on the
''' period and account filters and leaves the date filter off. UpdateSqlCommand and ToText then emit
''' only the active ones. TypGrupowania never reaches the SQL and only adds a caption to the
''' summary.
''' </summary>
Public Class CFiltrKartotekaKonta
    Inherits CBaseFiltr

    Public Enum eTypGrupowania
        Dokumenty
        Zapisy
        Okresy
    End Enum

    ''' <summary>
    ''' Defaults to Dokumenty, so the summary of an untouched filter ends with that caption.
    ''' </summary>
    Private mvarTypGrupowania As eTypGrupowania = eTypGrupowania.Dokumenty
    Private mvarFiltrOkres As CFiltrOkresRokMiesiacOdDo
    Private mvarFiltrKonto As CFiltrKontoZapisy
    Private mvarFiltrDataOdDo As CFiltrDataOdDo

    ''' <summary>
    ''' The period range takes separate start and end periods, and the account filter is built from
    ''' the account alone.
    ''' </summary>
    Sub New(lObjKonto As CKonto, lData As Date, lObjOkresOd As COkres, lObjOkresDo As COkres)
        Me.mvarFiltrOkres = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkresOd, lObjOkresDo)
        mvarFiltrOkres.Is = True
        Me.mvarFiltrKonto = New CFiltrKontoZapisy(lObjKonto)
        mvarFiltrKonto.Is = True
        Me.mvarFiltrDataOdDo = New CFiltrDataOdDo("DataDokumentu", lData)
        mvarFiltrDataOdDo.Is = False
    End Sub


    ''' <summary>
    ''' Conditions are added in the order period, account, date, whereas ToText lists date before
    ''' account.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)


        If Me.FiltrOkres.Is Then
            Me.FiltrOkres.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.FiltrKonto.Is Then
            Me.FiltrKonto.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.FiltrDataOdDo.Is Then
            Me.FiltrDataOdDo.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.FiltrOkres.Is Then lStrT &= Me.FiltrOkres.ToText() & vbLf & vbCr
        If Me.FiltrDataOdDo.Is Then lStrT &= Me.FiltrDataOdDo.ToText() & vbLf & vbCr
        If Me.FiltrKonto.Is Then lStrT &= Me.FiltrKonto.ToText() & vbLf & vbCr

        ' Only Dokumenty and Zapisy add a caption, and it has no trailing line break. Okresy adds
        ' nothing, so the summary then ends with the last filter line.
        Select Case Me.TypGrupowania
            Case eTypGrupowania.Dokumenty
                lStrT &= "Dokumenty"
            Case eTypGrupowania.Zapisy
                lStrT &= "Zapisy"
        End Select


        Return lStrT
    End Function

    Friend Property TypGrupowania() As eTypGrupowania
        Get
            TypGrupowania = mvarTypGrupowania
        End Get
        Set(Value As eTypGrupowania)
            mvarTypGrupowania = Value
        End Set
    End Property
    Friend Property FiltrOkres() As CFiltrOkresRokMiesiacOdDo
        Get
            FiltrOkres = mvarFiltrOkres
        End Get
        Set(Value As CFiltrOkresRokMiesiacOdDo)
            mvarFiltrOkres = Value
        End Set
    End Property
    Friend Property FiltrDataOdDo() As CFiltrDataOdDo
        Get
            FiltrDataOdDo = mvarFiltrDataOdDo
        End Get
        Set(Value As CFiltrDataOdDo)
            mvarFiltrDataOdDo = Value
        End Set
    End Property

    Friend Property FiltrKonto() As CFiltrKontoZapisy
        Get
            FiltrKonto = mvarFiltrKonto
        End Get
        Set(Value As CFiltrKontoZapisy)
            mvarFiltrKonto = Value
        End Set
    End Property

    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarFiltrKonto.Is Then lIs = True
            If mvarFiltrOkres.Is Then lIs = True
            If mvarFiltrDataOdDo.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
