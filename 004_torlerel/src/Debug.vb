' Defines two Windows Forms classes that compile only while INCLUDE_DEBUG_FORM is nonzero; each
' constructor builds its controls through InitializeComponent, and both Form3 buttons show a
' message box.
Imports System.ComponentModel

#Const INCLUDE_DEBUG_FORM = 1

#If INCLUDE_DEBUG_FORM Then

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("")
    End Sub
End Class


Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Runs the base Form constructor before the designer code creates the controls.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Form4_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class

#End If
