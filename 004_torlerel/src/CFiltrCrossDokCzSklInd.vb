''' <summary>
''' Filter settings for the CrossDokCzSklInd cross report, made of optional Osiedle, Nieruchomosc,
''' Budynek and TypDokumentuCzynszowego references plus a Skladniki collection. Each Dla… property
''' is True only when its matching reference is not Nothing, so callers can test which levels were
''' chosen without null checks of their own.
''' </summary>
Public Class CFiltrCrossDokCzSklInd

    Inherits CBaseFiltrCrossReport

    ''' <summary>
    ''' Fixed report kind, so this filter class is tied to this one cross report.
    ''' </summary>
    Public Overrides ReadOnly Property CrossReport() As CCrossReports.eCrossReport
        Get
            Return CCrossReports.eCrossReport.CrossDokCzSklInd
        End Get

    End Property

    ' ****************************************
    ' ****************************************
    '   F I L T R Y

    Friend Osiedle As COsiedle = Nothing
    Friend Nieruchomosc As CNieruchomosc = Nothing
    Friend Budynek As CBudynek = Nothing
    Friend TypDokumentuCzynszowego As CTypDokumentuCzynszowego = Nothing
    Friend Skladniki As New Collection
    ''' <summary>
    ''' This flag is set separately from Skladniki, so filling the collection does not set it to
    ''' True.
    ''' </summary>
    Friend WybraneSkladniki As Boolean = False
    Friend ReadOnly Property DlaBudynku() As Boolean
        Get
            DlaBudynku = Not IsNothing(Budynek)
        End Get
    End Property
    Friend ReadOnly Property DlaOsiedla() As Boolean
        Get
            DlaOsiedla = Not IsNothing(Osiedle)
        End Get
    End Property
    Friend ReadOnly Property DlaNieruchomosci() As Boolean
        Get
            DlaNieruchomosci = Not IsNothing(Nieruchomosc)
        End Get
    End Property
    Friend ReadOnly Property DlaTypuDokumentuCzynszowego() As Boolean
        Get
            DlaTypuDokumentuCzynszowego = Not IsNothing(TypDokumentuCzynszowego)
        End Get
    End Property

End Class
