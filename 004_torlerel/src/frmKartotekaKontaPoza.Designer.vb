Partial Class frmKartotekaKontaPoza
    Inherits torlerel.frmBaseDataGrid

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents StBarPnlBO As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSumaZapisow As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StBarPnlSaldo As System.Windows.Forms.StatusBarPanel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKartotekaKontaPoza))
        Me.StBar = New System.Windows.Forms.StatusBar()
        Me.StBarPnlBO = New System.Windows.Forms.StatusBarPanel()
        Me.StBarPnlSumaZapisow = New System.Windows.Forms.StatusBarPanel()
        Me.StBarPnlSaldo = New System.Windows.Forms.StatusBarPanel()
        Me.PnlTBar.SuspendLayout()
        Me.PnlBottomControls.SuspendLayout()
        CType(Me.StBarPnlBO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSumaZapisow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StBarPnlSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 32)
        Me.PnlTopControls.Size = New System.Drawing.Size(684, 0)
        '
        'PnlTBar
        '
        Me.PnlTBar.Size = New System.Drawing.Size(684, 32)
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Controls.Add(Me.StBar)
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 294)
        Me.PnlBottomControls.Size = New System.Drawing.Size(684, 35)
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 7)
        Me.StBar.Name = "StBar"
        Me.StBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StBarPnlBO, Me.StBarPnlSumaZapisow, Me.StBarPnlSaldo})
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(684, 28)
        Me.StBar.TabIndex = 18
        '
        'StBarPnlBO
        '
        Me.StBarPnlBO.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StBarPnlBO.Name = "StBarPnlBO"
        Me.StBarPnlBO.Text = "Bilans otwarcia: 0,00"
        Me.StBarPnlBO.Width = 222
        '
        'StBarPnlSumaZapisow
        '
        Me.StBarPnlSumaZapisow.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StBarPnlSumaZapisow.Name = "StBarPnlSumaZapisow"
        Me.StBarPnlSumaZapisow.Text = "Suma zapisów: 0,00"
        Me.StBarPnlSumaZapisow.Width = 222
        '
        'StBarPnlSaldo
        '
        Me.StBarPnlSaldo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StBarPnlSaldo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StBarPnlSaldo.Name = "StBarPnlSaldo"
        Me.StBarPnlSaldo.Text = "Saldo: 0,00"
        Me.StBarPnlSaldo.Width = 222
        '
        'frmKartotekaKontaPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(684, 329)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKartotekaKontaPoza"
        Me.Text = "Kartoteka konta pozaksięgowego"
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlBottomControls.ResumeLayout(False)
        CType(Me.StBarPnlBO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSumaZapisow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StBarPnlSaldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
