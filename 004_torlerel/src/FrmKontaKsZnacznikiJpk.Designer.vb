<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKontaKsZnacznikiJpk
    Inherits frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 28)
        Me.PnlTopControls.Size = New System.Drawing.Size(1217, 0)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 548)
        Me.PnlBottomControls.Size = New System.Drawing.Size(1217, 0)
        '
        'FrmKontaKsZnacznikiJpk
        '
        Me.ClientSize = New System.Drawing.Size(1217, 548)
        Me.Name = "FrmKontaKsZnacznikiJpk"
        Me.Text = "Znaczniki kont księgowych"
        Me.ResumeLayout(False)

    End Sub
End Class
