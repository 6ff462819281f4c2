<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoRozrach
    Inherits frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBoRozrach))
        PnlTBar.SuspendLayout()
        SuspendLayout()
        ' 
        ' PnlTopControls
        ' 
        PnlTopControls.Location = New Point(0, 32)
        PnlTopControls.Size = New Size(684, 0)
        ' 
        ' PnlTBar
        ' 
        PnlTBar.Size = New Size(684, 32)
        ' 
        ' PnlBottomControls
        ' 
        PnlBottomControls.Location = New Point(0, 329)
        PnlBottomControls.Size = New Size(684, 0)
        ' 
        ' frmBoRozrach
        ' 
        AutoScaleBaseSize = New Size(6, 15)
        ClientSize = New Size(684, 329)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        IsEditable = True
        Name = "frmBoRozrach"
        Text = "Dokumenty BO konta:"
        PnlTBar.ResumeLayout(False)
        ResumeLayout(False)
    End Sub
End Class
