Partial Class frmSaldaKontPoza
    Inherits frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaldaKontPoza))
        PnlTBar.SuspendLayout()
        SuspendLayout()
        '
        'PnlTopControls
        '
        PnlTopControls.Location = New Point(0, 37)
        PnlTopControls.Size = New Size(720, 0)
        '
        'PnlTBar
        '
        PnlTBar.Size = New Size(720, 37)
        '
        'PnlBottomControls
        '
        PnlBottomControls.Location = New Point(0, 403)
        PnlBottomControls.Size = New Size(720, 0)
        '
        'frmSaldaKontPoza
        '
        AutoScaleBaseSize = New Size(6, 15)
        ClientSize = New Size(720, 403)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "frmSaldaKontPoza"
        Text = "Obroty i salda kont pozaksięgowych"
        PnlTBar.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

End Class
