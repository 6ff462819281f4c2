Public Class PVDtPicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function ProcessKeyEventArgs(ByRef m As System.Windows.Forms.Message) As Boolean

        ' Keypad minus (109) is rewritten as main-keyboard minus (189), which the picker accepts.
        If m.WParam.ToInt32 = 109 Then
            m.WParam = New System.IntPtr(189)
        End If
        Return MyBase.ProcessKeyEventArgs(m)

    End Function

End Class
