''' <summary>
''' Carries an old and a new password together, both empty by default.
''' </summary>
Public Class COldNewPwd
    Public OldPwd As String = ""
    Public NewPwd As String = ""

    Public Sub New()
        MyBase.New()
    End Sub
End Class
