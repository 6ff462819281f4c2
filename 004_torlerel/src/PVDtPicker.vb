Imports System.ComponentModel

Public Class PVDtPicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function ProcessKeyEventArgs(ByRef m As System.Windows.Forms.Message) As Boolean

        ' The keypad minus is rewritten to the main-keyboard minus code, so both keys act
        ' alike.
        If m.WParam.ToInt32 = Keys.Subtract Then
            m.WParam = New IntPtr(189) '189 - minus for controls api

        End If

        Return MyBase.ProcessKeyEventArgs(m)
    End Function
End Class
