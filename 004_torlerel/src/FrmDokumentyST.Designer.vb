<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDokumentyST
    Inherits frmBaseDataGrid

    'Do usunięcia śmieci dla procedury Dispose
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane dla Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 28)
        Me.PnlTopControls.Size = New System.Drawing.Size(1078, 0)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 551)
        Me.PnlBottomControls.Size = New System.Drawing.Size(1078, 0)
        '
        'FrmDokumentyST
        '
        Me.ClientSize = New System.Drawing.Size(1078, 551)
        Me.Name = "FrmDokumentyST"
        Me.Text = "Dokumenty środków trwałych"
        Me.ResumeLayout(False)

    End Sub
End Class
