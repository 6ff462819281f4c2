''' <summary>
''' Restricts VAT document positions by a range of period ids and by VAT register, writing both into
''' a CSqlCommand and into a summary. Both sub-filters are switched on at construction. Pozycje
''' reports whether either period bound is missing or has a non-positive id.
''' </summary>
Public Class CFiltrDokumentyVat
    Inherits CBaseFiltr

    Private mvarOkresKsiegowy As CFiltrOkresOdDo

    Private mvarRejestrVat As CFiltrRejestrVat

    ''' <summary>
    ''' This filter matches periods by IdOkresu rather than by RokMiesiac. The range starts and ends
    ''' at the given period.
    ''' </summary>
    Sub New(lObjOkres As COkres)
        Me.mvarOkresKsiegowy = New CFiltrOkresOdDo("tbPozycjeDokumentowVat.IdOkresu", lObjOkres, lObjOkres)
        Me.mvarRejestrVat = New CFiltrRejestrVat("tbDokumentyVat.IdRejestruVat")
        Me.mvarOkresKsiegowy.Is = True
        Me.mvarRejestrVat.Is = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)


        If Me.OkresKsiegowy.Is Then
            Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.RejestrVat.Is Then
            Me.RejestrVat.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    ''' <summary>
    ''' The register text is appended last, without a trailing line break.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.OkresKsiegowy.Is Then lStrT &= Me.OkresKsiegowy.ToText() & vbLf & vbCr
        If Me.RejestrVat.Is Then lStrT &= Me.RejestrVat.ToText()

        Return lStrT
    End Function

    Public Property OkresKsiegowy() As CFiltrOkresOdDo
        Get
            OkresKsiegowy = mvarOkresKsiegowy
        End Get
        Set(Value As CFiltrOkresOdDo)
            mvarOkresKsiegowy = Value
        End Set
    End Property

    Public Property RejestrVat() As CFiltrRejestrVat
        Get
            RejestrVat = mvarRejestrVat
        End Get
        Set(Value As CFiltrRejestrVat)
            mvarRejestrVat = Value
        End Set
    End Property

    ''' <summary>
    ''' True when either bound is Nothing or has an Id that is not greater than zero. For example,
    ''' OkresOd with Id 7 and OkresDo Nothing gives True, while Ids 7 and 9 give False. OrElse keeps
    ''' Id from being read on a missing bound.
    ''' </summary>
    Friend ReadOnly Property Pozycje() As Boolean
        Get
            If (IsNothing(Me.OkresKsiegowy.OkresOd) OrElse Not (Me.OkresKsiegowy.OkresOd.Id > 0)) Or (IsNothing(Me.OkresKsiegowy.OkresDo) OrElse Not (Me.OkresKsiegowy.OkresDo.Id > 0)) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarOkresKsiegowy.Is Then lIs = True
            If mvarRejestrVat.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
