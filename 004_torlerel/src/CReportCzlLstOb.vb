''' <summary>
''' Attendance-list report built on CBaseReportCzl, with report name CzlLstOb, the given filter and
''' a fixed title.
''' </summary>
Public Class CReportCzlLstOb
    Inherits CBaseReportCzl

    Public Sub New(ByVal lObjFiltr As CFiltrCzlonkowie)
        MyBase.new("CzlLstOb", lObjFiltr)
    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Return "Lista obecności"
        End Get
    End Property
End Class
