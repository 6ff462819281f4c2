''' <summary>
''' Names a report table and holds the CSqlCommand that belongs to it. Each instance starts with its
''' own new CSqlCommand, which the SqlCommand setter can replace.
''' </summary>
Public Class CReportTable

    Private mvarName As String = ""

    Private mvarSqlCommand As New CSqlCommand

    Sub New(ByVal lStrName As String)

        mvarName = lStrName

    End Sub

    Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Public Property SqlCommand() As CSqlCommand
        Get
            Return mvarSqlCommand
        End Get
        Set(ByVal Value As CSqlCommand)
            mvarSqlCommand = Value
        End Set
    End Property

End Class
