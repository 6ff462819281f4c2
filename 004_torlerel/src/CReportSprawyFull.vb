''' <summary>
''' Runs CBaseReportSprawy under the report name "SprawyFull" with the filter and optional CSprawa,
''' and replaces the title with "Sprawy".
''' </summary>
Public Class CReportSprawyFull
    Inherits CBaseReportSprawy


    Public Sub New(ByVal lObjFiltr As CFiltrSprawy, _
                Optional ByVal lObjSprawa As CSprawa = Nothing)
        MyBase.New("SprawyFull", lObjFiltr, lObjSprawa)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Sprawy"
        End Get
    End Property

End Class
