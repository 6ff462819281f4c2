''' <summary>
''' A named text value for a report, with both name and text defaulting to empty strings. The
''' two-argument constructor fills both parts, and the setters can change them later.
''' </summary>
Public Class CReportTextField

    Private mvarName As String = ""

    Private mvarText As String = ""

    Sub New()

    End Sub

    Sub New(ByVal lStrName As String, ByVal lStrText As String)

        mvarName = lStrName

        mvarText = lStrText

    End Sub

    Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mvarText
        End Get
        Set(ByVal Value As String)
            mvarText = Value
        End Set
    End Property

End Class
