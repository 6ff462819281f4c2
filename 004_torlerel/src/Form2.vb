''' <summary>
''' PanelFill comes from frmBaseDbItem; three group boxes share one position.
''' </summary>
Public Class Form2
    Inherits frmBaseDbItem

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
