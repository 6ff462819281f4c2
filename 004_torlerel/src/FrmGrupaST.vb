''' <summary>
''' Edit form for a single asset group, opened from FrmGrupyST.
''' </summary>
Public NotInheritable Class FrmGrupaST

    Public Sub New()
        MyBase.New()

        'To jest wymagane dla projektanta formularzy systemu Windows
        InitializeComponent()

    End Sub

End Class
