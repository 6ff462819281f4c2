<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSwiadectwaEnergetyczne
    Inherits frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        SuspendLayout()
        ' 
        ' PnlTopControls
        ' 
        PnlTopControls.Location = New Point(0, 28)
        PnlTopControls.Size = New Size(735, 0)
        ' 
        ' PnlBottomControls
        ' 
        PnlBottomControls.Location = New Point(0, 441)
        PnlBottomControls.Size = New Size(735, 0)
        ' 
        ' FrmSwiadectwaEnergetyczne
        ' 
        ClientSize = New Size(735, 441)
        IsEditable = True
        Name = "FrmSwiadectwaEnergetyczne"
        Text = "Świadectwa energetyczne"
        ResumeLayout(False)
    End Sub
End Class
