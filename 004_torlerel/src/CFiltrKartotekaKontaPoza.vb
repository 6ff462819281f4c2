''' <summary>
''' Follows the same pattern as the ledger account card, but for an off-ledger account. It has a
''' RokMiesiac period range and a CFiltrKontoPozaZapisy account filter, both active from
''' construction, plus a grouping choice that affects only the summary text. This variant has no
''' date filter.
''' </summary>
Public Class CFiltrKartotekaKontaPoza
    Inherits CBaseFiltr

    Public Enum eTypGrupowania
        Dokumenty
        Zapisy
        Okresy
    End Enum

    Private mvarTypGrupowania As eTypGrupowania = eTypGrupowania.Dokumenty
    Private mvarFiltrOkres As CFiltrOkresRokMiesiacOdDo
    Private mvarFiltrKonto As CFiltrKontoPozaZapisy
    Sub New(lObjKonto As CKontoPozaksiegowe, lObjOkresOd As COkres, lObjOkresDo As COkres)
        Me.mvarFiltrOkres = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkresOd, lObjOkresDo)
        mvarFiltrOkres.Is = True
        Me.mvarFiltrKonto = New CFiltrKontoPozaZapisy(lObjKonto)
        mvarFiltrKonto.Is = True
    End Sub

    ''' <summary>
    ''' Period conditions are added before account conditions. With both filters switched off, the
    ''' command is left unchanged.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)

        If Me.FiltrOkres.Is Then
            Me.FiltrOkres.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.FiltrKonto.Is Then
            Me.FiltrKonto.UpdateSqlCommand(lObjSqlCommand)
        End If
    End Sub

    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.FiltrOkres.Is Then lStrT &= Me.FiltrOkres.ToText() & vbLf & vbCr
        If Me.FiltrKonto.Is Then lStrT &= Me.FiltrKonto.ToText() & vbLf & vbCr

        ' Dokumenty and Zapisy append their caption with no line break, and Okresy appends
        ' nothing.
        Select Case Me.TypGrupowania
            Case eTypGrupowania.Dokumenty
                lStrT &= "Dokumenty"
            Case eTypGrupowania.Zapisy
                lStrT &= "Zapisy"
        End Select

        Return lStrT
    End Function

    ''' <summary>
    ''' Public here, unlike in the ledger variant, so callers outside the assembly can change the
    ''' grouping.
    ''' </summary>
    Public Property TypGrupowania() As eTypGrupowania
        Get
            TypGrupowania = mvarTypGrupowania
        End Get
        Set(Value As eTypGrupowania)
            mvarTypGrupowania = Value
        End Set
    End Property
    Public Property FiltrOkres() As CFiltrOkresRokMiesiacOdDo
        Get
            FiltrOkres = mvarFiltrOkres
        End Get
        Set(Value As CFiltrOkresRokMiesiacOdDo)
            mvarFiltrOkres = Value
        End Set
    End Property
    Public Property FiltrKonto() As CFiltrKontoPozaZapisy
        Get
            FiltrKonto = mvarFiltrKonto
        End Get
        Set(Value As CFiltrKontoPozaZapisy)
            mvarFiltrKonto = Value
        End Set
    End Property

    ''' <summary>
    ''' True while either sub-filter is active. The setter writes the base flag, which this getter
    ''' ignores.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarFiltrKonto.Is Then lIs = True
            If mvarFiltrOkres.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
