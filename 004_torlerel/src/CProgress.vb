''' <summary>
''' Carries progress state: a percentage, a status text, an optional window title and a public
''' Cancel flag. Both constructors assign through the Percent property, so clamping applies from
''' construction on. Setting 150 stores 100, setting -5 stores 0, and 42 is kept as is. The
''' two-argument constructor leaves WindowTitle empty.
''' </summary>
Public Class CProgress

    Private mvarPercent As Integer = 0

    Friend StatusText As String = ""

    Friend WindowTitle As String = ""

    Public Cancel As Boolean = False

    Public Sub New(ByVal lPercent As Integer, ByVal lStrStatusText As String, ByVal lStrWindowTitle As String)
        Percent = lPercent
        StatusText = lStrStatusText
        WindowTitle = lStrWindowTitle
    End Sub

    Public Sub New(ByVal lPercent As Integer, ByVal lStrStatusText As String)
        Percent = lPercent
        StatusText = lStrStatusText
    End Sub

    Public Property Percent() As Integer
        Get
            Return mvarPercent
        End Get
        Set(ByVal Value As Integer)
            If Value < 0 Then
                mvarPercent = 0
            ElseIf Value > 100 Then
                mvarPercent = 100
            Else
                mvarPercent = Value
            End If
        End Set
    End Property

End Class
