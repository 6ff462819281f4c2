Partial Class FormDataGridTestvb
    Inherits frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Size = New System.Drawing.Size(644, 0)
        Me.PnlTopControls.Visible = True
        '
        'PnlTBar
        '
        Me.PnlTBar.Visible = True
        '
        'BaseToolStrip
        '
        Me.BaseToolStrip.Visible = True
        '
        'FormDataGridTestvb
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(644, 301)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PnlTopControls, Me.PnlTBar})
        Me.Name = "FormDataGridTestvb"
        Me.PnlTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
