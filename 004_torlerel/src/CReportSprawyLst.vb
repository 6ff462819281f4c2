''' <summary>
''' Runs CBaseReportSprawy under the report name "SprawyLst" with the filter and optional CSprawa,
''' and replaces the title with "Sprawy".
''' </summary>
Public Class CReportSprawyLst
    Inherits CBaseReportSprawy

    Public Sub New(ByVal lObjFiltr As CFiltrSprawy, _
                Optional ByVal lObjSprawa As CSprawa = Nothing)
        MyBase.New("SprawyLst", lObjFiltr, lObjSprawa)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Sprawy"
        End Get
    End Property

End Class
