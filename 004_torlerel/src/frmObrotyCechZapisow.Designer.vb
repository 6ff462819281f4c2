<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObrotyCechZapisow
    Inherits torlerel.frmBaseDataGrid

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
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 32)
        Me.PnlTopControls.Size = New System.Drawing.Size(1152, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(1152, 32)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 621)
        Me.PnlBottomControls.Size = New System.Drawing.Size(1152, 0)
        '
        'frmObrotyCechZapisow
        '
        Me.ClientSize = New System.Drawing.Size(1152, 621)
        Me.Name = "frmObrotyCechZapisow"
        Me.Text = "Obroty cech zapisów księgowych"
        Me.PnlTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
