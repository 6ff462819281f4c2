''' <summary>
''' A filter whose active state comes from its inner account filter. The Is getter reads only
''' Konto.Is, while the setter stores the value in the base filter. ToText returns the account
''' number and name while that inner filter is on, and otherwise returns an empty string.
''' </summary>
Public Class CFiltrKontaKsZnacznikiJpk
    Inherits CBaseFiltr

    Private Konto As New CFiltrKonto(Nothing, "", "", "")

    Sub New()
        Konto.Is = False
        Me.Is = False
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Konto.Is Then
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim sT As String
        sT = ""
        If Me.Is Then
            sT = "Konto: " & Konto.Konto.NrKonta & "   " & Konto.Konto.Nazwa
        End If
        Return sT
    End Function

    Public Overrides Property [Is]() As Boolean
        Get
            If Konto.Is Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
