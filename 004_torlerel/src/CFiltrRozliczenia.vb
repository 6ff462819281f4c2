''' <summary>
''' Filter for settlements that pairs an accounting-period filter on IdOkresu with a settlement-type
''' filter on IdTypuRozliczenia. The constructor turns the period filter on and the type filter off,
''' so by default only the period restricts the query. Each method then delegates to whichever
''' sub-filters are on.
''' </summary>
Public Class CFiltrRozliczenia
    Inherits CBaseFiltr

    Private mvarOkresKsiegowy As CFiltrOkres
    Private mvarTypRozliczenia As CFiltrTypRozliczenia

    Public Sub New(ByVal lObjOkres As COkres)
        MyBase.new()
        mvarOkresKsiegowy = New CFiltrOkres("IdOkresu", lObjOkres)
        mvarTypRozliczenia = New CFiltrTypRozliczenia("IdTypuRozliczenia")
        mvarOkresKsiegowy.Is = True
        mvarTypRozliczenia.Is = False
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If OkresKsiegowy.Is Then OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        If TypRozliczenia.Is Then TypRozliczenia.UpdateSqlCommand(lObjSqlCommand)
    End Sub

    Public Overrides Function ToText() As String
        Dim lstr As String = ""
        ' The period line ends with Lf then Cr; the type text is appended last with no line break.
        If OkresKsiegowy.Is Then lstr += OkresKsiegowy.ToText() + ControlChars.Lf + ControlChars.Cr
        If TypRozliczenia.Is Then lstr += TypRozliczenia.ToText()
        Return lstr
    End Function


    Friend Property OkresKsiegowy As CFiltrOkres
        Get
            Return mvarOkresKsiegowy
        End Get
        Set(ByVal Value As CFiltrOkres)
            mvarOkresKsiegowy = Value
        End Set
    End Property

    Friend Property TypRozliczenia As CFiltrTypRozliczenia
        Get
            Return mvarTypRozliczenia
        End Get
        Set(ByVal Value As CFiltrTypRozliczenia)
            mvarTypRozliczenia = Value
        End Set
    End Property

    ''' <summary>
    ''' True when either sub-filter is on; the value passed to the setter is stored in the base but
    ''' is not read by this getter.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lBIs As Boolean = False
            If mvarOkresKsiegowy.Is Then lBIs = True
            If mvarTypRozliczenia.Is Then lBIs = True

            Return lBIs
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
