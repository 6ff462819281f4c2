''' <summary>
''' Filters journal entries by a RokMiesiac period range on tbZapisy and by document register on
''' tbDokumenty, so the query must reach both tables under those names. Both sub-filters start
''' active. The class writes the active ones into a CSqlCommand and into a summary.
''' </summary>
Public Class CFiltrDziennik
    Inherits CBaseFiltr

    Private mvarOkresOdDo As CFiltrOkresRokMiesiacOdDo
    Private mvarRejestrDokumentow As CFiltrRejestrDokumentow

    Sub New(lObjOkres As COkres)
        Me.mvarOkresOdDo = New CFiltrOkresRokMiesiacOdDo("tbZapisy.RokMiesiac", lObjOkres, lObjOkres)
        Me.mvarRejestrDokumentow = New CFiltrRejestrDokumentow("tbDokumenty.IdRejestru")
        Me.mvarOkresOdDo.Is = True
        Me.mvarRejestrDokumentow.Is = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)


        If Me.OkresOdDo.Is Then
            Me.OkresOdDo.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.RejestrDokumentow.Is Then
            Me.RejestrDokumentow.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    ''' <summary>
    ''' Formats the period from its two bounds joined by " do:" instead of calling the period
    ''' filter's ToText, so both bounds must be set while the period filter is active. The register
    ''' text ends the string without a line break.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.OkresOdDo.Is Then lStrT &= Me.OkresOdDo.OkresOd.ToText() & " do:" & Me.OkresOdDo.OkresDo.ToText() & vbLf & vbCr
        If Me.RejestrDokumentow.Is Then lStrT &= Me.RejestrDokumentow.ToText()

        Return lStrT
    End Function

    Public Property OkresOdDo() As CFiltrOkresRokMiesiacOdDo
        Get
            OkresOdDo = mvarOkresOdDo
        End Get
        Set(Value As CFiltrOkresRokMiesiacOdDo)
            mvarOkresOdDo = Value
        End Set
    End Property

    Public Property RejestrDokumentow() As CFiltrRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(Value As CFiltrRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property

    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarOkresOdDo.Is Then lIs = True
            If mvarRejestrDokumentow.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
