<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LblText As System.Windows.Forms.Label
    Friend WithEvents PrBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BtCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblText = New System.Windows.Forms.Label()
        Me.PrBar = New System.Windows.Forms.ProgressBar()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblText
        '
        Me.LblText.Location = New System.Drawing.Point(10, 9)
        Me.LblText.Name = "LblText"
        Me.LblText.Size = New System.Drawing.Size(535, 27)
        Me.LblText.TabIndex = 0
        Me.LblText.Text = "Label1"
        Me.LblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrBar
        '
        Me.PrBar.Location = New System.Drawing.Point(10, 55)
        Me.PrBar.Name = "PrBar"
        Me.PrBar.Size = New System.Drawing.Size(535, 19)
        Me.PrBar.TabIndex = 1
        '
        'BtCancel
        '
        Me.BtCancel.Location = New System.Drawing.Point(226, 92)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(107, 27)
        Me.BtCancel.TabIndex = 2
        Me.BtCancel.Text = "&Anuluj"
        '
        'frmProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(557, 157)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.PrBar)
        Me.Controls.Add(Me.LblText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Postęp"
        Me.ResumeLayout(False)

    End Sub

End Class
