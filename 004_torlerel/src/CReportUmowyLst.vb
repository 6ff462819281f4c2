''' <summary>
''' Runs CBaseReportUmowy under the report name "UmowyLst" with the filter and optional CUmowa, and
''' sets the title to "Rejestr umów".
''' </summary>
Public Class CReportUmowyLst
    Inherits CBaseReportUmowy

    Public Sub New(ByVal lObjFiltr As CFiltrUmowy, _
                Optional ByVal lObjUmowa As CUmowa = Nothing)
        MyBase.New("UmowyLst", lObjFiltr, lObjUmowa)
    End Sub


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return "Rejestr umów"
        End Get
    End Property

End Class
