<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDokumentyKsef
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
        PnlTopControls.Location = New Point(0, 27)
        PnlTopControls.Size = New Size(1112, 0)
        ' 
        ' PnlBottomControls
        ' 
        PnlBottomControls.Location = New Point(0, 635)
        PnlBottomControls.Size = New Size(1112, 0)
        ' 
        ' FrmDokumentyKsef
        ' 
        ClientSize = New Size(1112, 635)
        Name = "FrmDokumentyKsef"
        Text = "Dokumenty Ksef"
        ResumeLayout(False)
    End Sub

End Class
