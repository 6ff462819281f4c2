Imports PvXsdTools
Imports QrCodeGenerator
Partial Public NotInheritable Class frmDokumentyVat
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentyVat))
        Me.PnlTBar.SuspendLayout
        Me.SuspendLayout
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 37)
        Me.PnlTopControls.Size = New System.Drawing.Size(684, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(684, 37)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 329)
        Me.PnlBottomControls.Size = New System.Drawing.Size(684, 0)
        '
        'frmDokumentyVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(684, 329)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.IsEditable = true
        Me.Name = "frmDokumentyVat"
        Me.Text = "Dokumenty vat"
        Me.PnlTBar.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

End Class
