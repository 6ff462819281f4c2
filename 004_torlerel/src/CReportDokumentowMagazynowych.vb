''' <summary>
''' Seven thin report classes over CBaseReportDokMag, which differ only in the report name passed to
''' the base constructor and in which of filter and document they supply. DokMagLista takes a filter
''' and an optional document. DokMagRodzDok takes only a filter, and the other five take only a
''' document and pass Nothing as the filter.
''' </summary>
Public Class CReportDokMagLista
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyMagazynowe, Optional ByVal lObjDokument As CDokumentMagazynowy = Nothing)
        MyBase.New("DokMagLista", lObjFiltr, lObjDokument)
    End Sub

End Class

Public Class CReportDokMagNone
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy)
        MyBase.New("DokMagNone", Nothing, lObjDokument)
    End Sub

End Class

Public Class CReportDokMagPrzych
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy)
        MyBase.New("DokMagPrzych", Nothing, lObjDokument)
    End Sub

End Class

Public Class CReportDokMagPrzychMM
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy)
        MyBase.New("DokMagPrzychMM", Nothing, lObjDokument)
    End Sub

End Class

Public Class CReportDokMagRodzDok
    Inherits CBaseReportDokMag

    ''' <summary>
    ''' Passing Nothing as the document leaves this report with only the filter to work from.
    ''' </summary>
    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyMagazynowe)
        MyBase.New("DokMagRodzDok", lObjFiltr, Nothing)
    End Sub

End Class

Public Class CReportDokMagRozch
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy)
        MyBase.New("DokMagRozch", Nothing, lObjDokument)
    End Sub

End Class

Public Class CReportDokMagRozchMM
    Inherits CBaseReportDokMag

    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy)
        MyBase.New("DokMagRozchMM", Nothing, lObjDokument)
    End Sub

End Class
