''' <summary>
''' Member list report "CzlLst": the shared member query narrowed by the given filter, titled "Lista
''' członków".
''' </summary>
Public Class CReportCzlLst
    Inherits CBaseReportCzl

    Public Sub New(ByVal lObjFiltr As CFiltrCzlonkowie)
        MyBase.New("CzlLst", lObjFiltr)
    End Sub

    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Lista członków"
        End Get
    End Property

End Class
