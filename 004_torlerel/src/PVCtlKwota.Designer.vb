Partial Class PVCtlKwota
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Txt = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Txt
        '
        Me.Txt.MaxLength = 15
        Me.Txt.Name = "Txt"
        Me.Txt.TabIndex = 0
        Me.Txt.Text = "0,00"
        Me.Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PVCtlKwota
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Txt})
        Me.Name = "PVCtlKwota"
        Me.Size = New System.Drawing.Size(100, 20)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Txt As System.Windows.Forms.TextBox

End Class
