''' <summary>
''' Settings window; all of its layout comes from InitializeComponent in the designer file.
''' </summary>
Public NotInheritable Class frmMainConfig
    Inherits frmBaseItem

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
