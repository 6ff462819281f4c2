''' <summary>
''' Defines three report classes over CBaseReportRozrachunkiKsNal that differ only in the report
''' name each one passes, along with the shared CPrintRozrachunkiKsNalZob parameters, to the base
''' constructor.
''' </summary>
Public Class CReportRozrachunkiKsNalZobDok
    Inherits CBaseReportRozrachunkiKsNal

    Friend Sub New(lObjParams As CPrintRozrachunkiKsNalZob)

        MyBase.New("RozrachunkiKsNalZobDok", lObjParams)


    End Sub

End Class

Public Class CReportRozrachunkiKsNalZobKonta
    Inherits CBaseReportRozrachunkiKsNal

    Friend Sub New(lObjParams As CPrintRozrachunkiKsNalZob)

        MyBase.New("RozrachunkiKsNalZobKonta", lObjParams)


    End Sub

End Class


Public Class CReportRozrachunkiKsNalZobZb
    Inherits CBaseReportRozrachunkiKsNal

    Friend Sub New(lObjParams As CPrintRozrachunkiKsNalZob)

        MyBase.New("RozrachunkiKsNalZobZb", lObjParams)


    End Sub

End Class
